''' <summary>
''' Builds, once per instance, an in-memory catalogue of device parameters as a DataTable. The
''' constructor names the table and fills it; the private loader first describes each parameter in a
''' clsCmdDefinition array, then adds the columns and copies each definition into a row. The
''' finished table is reached through GetCmdTable. Callers use each row to find a parameter's
''' register, access mode, type, unit, allowed range, default and version, and they hold its current
''' reading in the "Value" column.
''' </summary>
Public Class clsCommandList

        ''' <summary>
        ''' Upper bound for the open-ended parameters Voltage Scale, Current Scale, Hrdwr Reset
        ''' Point and Reset on Count. It fits the Int32 "Max. Value" column.
        ''' </summary>
        Const MaxCount As Int32 = 8388607

        Private TableName As String
        ''' <summary>
        ''' Declared WithEvents, so DataTable events such as row or column changes can be handled in
        ''' this class without AddHandler calls.
        ''' </summary>
        Private WithEvents cmdTable As DataTable
        ''' <summary>
        ''' Returns the same DataTable instance each time, not a copy. A caller that edits rows or
        ''' columns changes the table that every other holder sees.
        ''' </summary>
        Public ReadOnly Property GetCmdTable As DataTable
            Get
                Return cmdTable
            End Get
        End Property
        Public ReadOnly Property GetTableName As String
            Get
                Return TableName
            End Get
        End Property

        Public Sub New()

            TableName = "CommandTable"

            cmdTable = New DataTable(TableName)
            ' Must run exactly once per table. A second call would add columns whose names already
            ' exist, and DataTable rejects duplicate column names with an exception.
            LoadCmdTable()
        End Sub

        '    This will populate cmdTable
        Private Sub LoadCmdTable()
            Dim mycolumn As DataColumn

            ' In VB this is the array's upper index, not its length. It gives 19 slots (0 to 18),
            ' and myCmdDef(18) is the last entry filled.
            Dim cmdCount As Int32 = 18

            Dim myCmdDef(cmdCount) As clsCmdDefinition
            Dim cnt As Integer

            myCmdDef(0) = New clsCmdDefinition
            myCmdDef(0).Parameter = "Device Name"
            ' Register is kept as text because some identifiers contain letters, such as "1A".
            myCmdDef(0).Register = "16"
            myCmdDef(0).Mode = cmdMode.Read_Only
            myCmdDef(0).Unit = "-"
            ' Text parameters use -1 for both bounds, which is outside any real range. Code
            ' reading these columns has to allow for that rather than treat -1 as a limit.
            myCmdDef(0).MinValue = -1
            myCmdDef(0).MaxValue = -1
            myCmdDef(0).pType = cmdpType.Text
            myCmdDef(0).Dfault = ""
            myCmdDef(0).Version = 0.1

            myCmdDef(1) = New clsCmdDefinition
            myCmdDef(1).Parameter = "Firmware Version"
            myCmdDef(1).Register = "17"
            myCmdDef(1).Mode = cmdMode.Read_Only
            myCmdDef(1).Unit = "-"
            myCmdDef(1).MinValue = -1
            myCmdDef(1).MaxValue = -1
            myCmdDef(1).pType = cmdpType.Text
            myCmdDef(1).Dfault = ""
            myCmdDef(1).Version = 0.1

            myCmdDef(2) = New clsCmdDefinition
            myCmdDef(2).Parameter = "Serial Number"
            myCmdDef(2).Register = "18"
            ' Serial Number becomes writable only when this process environment variable equals
            ' the fixed string. If the variable is missing or different, GetEnvironmentVariable
            ' returns Nothing or another value and the entry stays Read_Only.
            If Environment.GetEnvironmentVariable("ZappyPW") = "<ZAPPY_PASSWORD>" Then
                myCmdDef(2).Mode = cmdMode.Read_Write
            Else
                myCmdDef(2).Mode = cmdMode.Read_Only
            End If
            myCmdDef(2).Unit = "-"
            ' This entry is Text-typed but still carries a numeric range, unlike the other Text
            ' entries, which use -1.
            myCmdDef(2).MinValue = 0
            myCmdDef(2).MaxValue = 10000000
            myCmdDef(2).pType = cmdpType.Text
            myCmdDef(2).Dfault = ""
            myCmdDef(2).Version = 0.1

            myCmdDef(3) = New clsCmdDefinition
            myCmdDef(3).Parameter = "Address"
            myCmdDef(3).Register = "12"
            myCmdDef(3).Mode = cmdMode.Read_Write
            myCmdDef(3).Unit = "byte"
            myCmdDef(3).MinValue = 17
            myCmdDef(3).MaxValue = 255
            myCmdDef(3).pType = cmdpType.IntNum
            myCmdDef(3).Dfault = "234"
            myCmdDef(3).Version = 0.1

            myCmdDef(4) = New clsCmdDefinition
            myCmdDef(4).Parameter = "Resolution"
            myCmdDef(4).Register = "10"
            myCmdDef(4).Mode = cmdMode.Read_Write
            myCmdDef(4).Unit = "counts"
            myCmdDef(4).MinValue = 98
            myCmdDef(4).MaxValue = 1024
            myCmdDef(4).pType = cmdpType.IntNum
            myCmdDef(4).Dfault = "360"
            myCmdDef(4).Version = 0.1

            myCmdDef(5) = New clsCmdDefinition
            myCmdDef(5).Parameter = "Cal Interval"
            myCmdDef(5).Register = "11"
            myCmdDef(5).Mode = cmdMode.Read_Write
            myCmdDef(5).Unit = "3s step"
            myCmdDef(5).MinValue = 1
            myCmdDef(5).MaxValue = 200
            myCmdDef(5).pType = cmdpType.IntNum
            myCmdDef(5).Dfault = "84"
            myCmdDef(5).Version = 0.1

            myCmdDef(6) = New clsCmdDefinition
            myCmdDef(6).Parameter = "Duty Cycle Adjust"
            ' A register that contains a letter, which is why Register is stored and shown as a
            ' String column.
            myCmdDef(6).Register = "1A"
            myCmdDef(6).Mode = cmdMode.Read_Write
            myCmdDef(6).Unit = " - "
            myCmdDef(6).MinValue = 1
            myCmdDef(6).MaxValue = 126
            myCmdDef(6).pType = cmdpType.IntNum
            myCmdDef(6).Dfault = "60"
            ' Version records the value that goes with the parameter, e.g. 1.21 here against 0.1
            ' for most entries. It is stored as a Double in the "Version" column.
            myCmdDef(6).Version = 1.21

            myCmdDef(7) = New clsCmdDefinition
            myCmdDef(7).Parameter = "Divider"
            myCmdDef(7).Register = "21"
            myCmdDef(7).Mode = cmdMode.Read_Write
            myCmdDef(7).Unit = "counts"
            myCmdDef(7).MinValue = 2
            myCmdDef(7).MaxValue = 8192
            myCmdDef(7).pType = cmdpType.IntNum
            myCmdDef(7).Dfault = "3"
            myCmdDef(7).Version = 0.1

            myCmdDef(8) = New clsCmdDefinition
            myCmdDef(8).Parameter = "Voltage Mode"
            myCmdDef(8).Register = "23"
            myCmdDef(8).Mode = cmdMode.Read_Write
            myCmdDef(8).Unit = "-"
            myCmdDef(8).MinValue = 0
            myCmdDef(8).MaxValue = 2
            myCmdDef(8).pType = cmdpType.IntNum
            myCmdDef(8).Dfault = "0"
            myCmdDef(8).Version = 0.1

            myCmdDef(9) = New clsCmdDefinition
            myCmdDef(9).Parameter = "Voltage Scale"
            myCmdDef(9).Register = "24"
            myCmdDef(9).Mode = cmdMode.Read_Write
            myCmdDef(9).Unit = "RPM"
            myCmdDef(9).MinValue = 10
            ' MaxCount fills the Int32 "Max. Value" column directly, so later code that compares
            ' against this bound sees the same number as the constant.
            myCmdDef(9).MaxValue = MaxCount
            myCmdDef(9).pType = cmdpType.IntNum
            myCmdDef(9).Dfault = "1000"
            myCmdDef(9).Version = 0.1

            myCmdDef(10) = New clsCmdDefinition
            myCmdDef(10).Parameter = "Voltage Filter"
            myCmdDef(10).Register = "25"
            myCmdDef(10).Mode = cmdMode.Read_Write
            myCmdDef(10).Unit = "ms"
            myCmdDef(10).MinValue = 1
            myCmdDef(10).MaxValue = 128
            myCmdDef(10).pType = cmdpType.IntNum
            myCmdDef(10).Dfault = "32"
            myCmdDef(10).Version = 0.1

            myCmdDef(11) = New clsCmdDefinition
            myCmdDef(11).Parameter = "Current Mode"
            myCmdDef(11).Register = "26"
            myCmdDef(11).Mode = cmdMode.Read_Write
            myCmdDef(11).Unit = "-"
            myCmdDef(11).MinValue = 0
            myCmdDef(11).MaxValue = 6
            myCmdDef(11).pType = cmdpType.IntNum
            myCmdDef(11).Dfault = "0"
            myCmdDef(11).Version = 0.1

            myCmdDef(12) = New clsCmdDefinition
            myCmdDef(12).Parameter = "Current Scale"
            myCmdDef(12).Register = "27"
            myCmdDef(12).Mode = cmdMode.Read_Write
            myCmdDef(12).Unit = "RPM"
            myCmdDef(12).MinValue = 10
            myCmdDef(12).MaxValue = MaxCount
            myCmdDef(12).pType = cmdpType.IntNum
            myCmdDef(12).Dfault = "0"
            myCmdDef(12).Version = 0.1

            myCmdDef(13) = New clsCmdDefinition
            myCmdDef(13).Parameter = "Current Filter"
            myCmdDef(13).Register = "28"
            myCmdDef(13).Mode = cmdMode.Read_Write
            myCmdDef(13).Unit = "ms"
            myCmdDef(13).MinValue = 1
            myCmdDef(13).MaxValue = 128
            myCmdDef(13).pType = cmdpType.IntNum
            myCmdDef(13).Dfault = "1"
            myCmdDef(13).Version = 0.1


            myCmdDef(14) = New clsCmdDefinition
            myCmdDef(14).Parameter = "Pos. Reset Mode"
            myCmdDef(14).Register = "29"
            myCmdDef(14).Mode = cmdMode.Read_Write
            myCmdDef(14).Unit = "-"
            myCmdDef(14).MinValue = 0
            myCmdDef(14).MaxValue = 1
            myCmdDef(14).pType = cmdpType.IntNum
            myCmdDef(14).Dfault = "0"
            myCmdDef(14).Version = 0.6

            myCmdDef(15) = New clsCmdDefinition
            myCmdDef(15).Parameter = "Quad Multiplier"
            myCmdDef(15).Register = "2A"
            myCmdDef(15).Mode = cmdMode.Read_Write
            myCmdDef(15).Unit = "-"
            myCmdDef(15).MinValue = 0
            myCmdDef(15).MaxValue = 1
            myCmdDef(15).pType = cmdpType.IntNum
            myCmdDef(15).Dfault = "0"
            myCmdDef(15).Version = 0.6

            myCmdDef(16) = New clsCmdDefinition
            myCmdDef(16).Parameter = "Direction"
            myCmdDef(16).Register = "2B"
            myCmdDef(16).Mode = cmdMode.Read_Write
            myCmdDef(16).Unit = "-"
            myCmdDef(16).MinValue = 0
            myCmdDef(16).MaxValue = 1
            myCmdDef(16).pType = cmdpType.IntNum
            myCmdDef(16).Dfault = "0"
            myCmdDef(16).Version = 0.69

            myCmdDef(17) = New clsCmdDefinition
            myCmdDef(17).Parameter = "Hrdwr Reset Point"
            myCmdDef(17).Register = "2C"
            myCmdDef(17).Mode = cmdMode.Read_Write
            myCmdDef(17).Unit = "counts"
            myCmdDef(17).MinValue = 0
            myCmdDef(17).MaxValue = MaxCount
            myCmdDef(17).pType = cmdpType.IntNum
            myCmdDef(17).Dfault = "0"
            myCmdDef(17).Version = 1.18

            myCmdDef(18) = New clsCmdDefinition
            myCmdDef(18).Parameter = "Reset on Count"
            myCmdDef(18).Register = "2D"
            myCmdDef(18).Mode = cmdMode.Read_Write
            myCmdDef(18).Unit = "counts"
            myCmdDef(18).MinValue = 0
            myCmdDef(18).MaxValue = MaxCount
            myCmdDef(18).pType = cmdpType.IntNum
            myCmdDef(18).Dfault = "0"
            myCmdDef(18).Version = 1.18

            'Create column
            mycolumn = New DataColumn("Parameter", GetType(String)) : cmdTable.Columns.Add(mycolumn)
            ' Columns are added in a fixed order, and the row loop below writes by position
            ' (myrow(0) to myrow(9)). Inserting or reordering a column here means updating those
            ' indexes too, or values land in the wrong column or fail type conversion.
            mycolumn = New DataColumn("Register", GetType(String)) : cmdTable.Columns.Add(mycolumn)
            ' R/W and Type hold the enum values themselves, not their names. Readers compare
            ' against cmdMode and cmdpType members.
            mycolumn = New DataColumn("R/W", GetType(cmdMode)) : cmdTable.Columns.Add(mycolumn)
            mycolumn = New DataColumn("Type", GetType(cmdpType)) : cmdTable.Columns.Add(mycolumn)
            mycolumn = New DataColumn("Unit", GetType(String)) : cmdTable.Columns.Add(mycolumn)
            ' The bounds are Int32, so any MinValue or MaxValue must fit that range. MaxCount and
            ' -1 both do.
            mycolumn = New DataColumn("Min. Value", GetType(Int32)) : cmdTable.Columns.Add(mycolumn)
            mycolumn = New DataColumn("Max. Value", GetType(Int32)) : cmdTable.Columns.Add(mycolumn)
            mycolumn = New DataColumn("Value", GetType(String)) : cmdTable.Columns.Add(mycolumn)
            mycolumn = New DataColumn("Default", GetType(String)) : cmdTable.Columns.Add(mycolumn)
            mycolumn = New DataColumn("Version", GetType(Double)) : cmdTable.Columns.Add(mycolumn)

            ' Suspends notifications, index maintenance and constraint checks while the rows are
            ' added. EndLoadData below turns them back on.
            cmdTable.BeginLoadData()

            ' Create datarow and load it with data
            Dim myrow As DataRow
            ' Runs over all 19 definitions, one row each, in array order. The table's row order
            ' therefore matches the definition indexes 0 to 18.
            For cnt = 0 To myCmdDef.Length - 1
                myrow = cmdTable.NewRow()
                myrow(0) = myCmdDef(cnt).Parameter
                myrow(1) = myCmdDef(cnt).Register
                myrow(2) = myCmdDef(cnt).Mode
                myrow(3) = myCmdDef(cnt).pType
                myrow(4) = myCmdDef(cnt).Unit
                myrow(5) = myCmdDef(cnt).MinValue
                myrow(6) = myCmdDef(cnt).MaxValue
                ' Value starts as a single space, not DBNull, so reading it as a String works
                ' before any value has been stored.
                myrow(7) = " "
                myrow(8) = myCmdDef(cnt).Dfault
                myrow(9) = myCmdDef(cnt).Version
                cmdTable.Rows.Add(myrow)
            Next
            cmdTable.EndLoadData()
            ' Marks every loaded row as Unchanged. After this, only later edits, such as a stored
            ' Value, show up as Modified in RowState or GetChanges.
            cmdTable.AcceptChanges()
        End Sub

    ''' <summary>
    ''' Access mode stored in the "R/W" column. Only Read_Only and Read_Write are assigned in this
    ''' class.
    ''' </summary>
    Enum cmdMode
            Read_Only
            Write_Only
            Read_Write
    End Enum
    ''' <summary>
    ''' Value type stored in the "Type" column. Only Text and IntNum are assigned in this class.
    ''' </summary>
    Enum cmdpType
            Text
            IntNum
            RealNum
            Hex
            Div100
    End Enum
    ''' <summary>
    ''' Private record used only while building the table; its fields map one-to-one onto the
    ''' columns. Dfault goes to "Default", pType to "Type" and Mode to "R/W". The Value column has
    ''' no field here.
    ''' </summary>
    Private Class clsCmdDefinition
            Public Parameter As String
            Public Register As String
            Public Mode As cmdMode
            Public Unit As String
            Public MinValue As Int32
            Public MaxValue As Int32
            Public pType As cmdpType
            Public Dfault As String
            Public Version As Double
    End Class
End Class
