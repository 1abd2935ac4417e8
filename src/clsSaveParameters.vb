Imports System.IO

Public Class clsSaveParameters

    Dim MR330 As clsMR330ModBusTalker
    Dim FileDialogSave As New SaveFileDialog


    ''' <summary>
    ''' Must be set before any call, since the talker is used with no Nothing check.
    ''' </summary>
    Public WriteOnly Property SetMR330() As clsMR330ModBusTalker
        Set(ByVal value As clsMR330ModBusTalker)
            MR330 = value
        End Set
    End Property

    Public Sub SaveUserParameters()
        Dim item As clsMR330ModBusTalker.clsCommands
        Dim SerialNumber, FirmwareVersion As String
        Dim DPath, File As String
        Dim ReadingWait As New frmReadingWait
        Dim Result As DialogResult
        Dim FileStream As FileStream
        Dim StrWriter As StreamWriter
        ReadingWait.Show()
        ' The device is read first so the file name and saved values reflect its current state.
        MR330.ReadAll(MR330.ListCommands)
        ReadingWait.Close()

        item = clsMR330ModBusTalker.clsCommands.FindItem(clsMR330ModBusTalker.enumReadWrite_reg.Serial_number, MR330.ListCommands)
        If item Is Nothing Then
            SerialNumber = "SSSSS"
        Else
            SerialNumber = item.Value
        End If

        item = clsMR330ModBusTalker.clsCommands.FindItem(clsMR330ModBusTalker.enumReadWrite_reg.FIRMWARE_VERSION, MR330.ListCommands)
        If item Is Nothing Then
            FirmwareVersion = "VVVVV"
        Else
            FirmwareVersion = item.Value
        End If


        ' Example: serial 12345 gives "MR330-12345.PAR".
        File = "MR330-" & SerialNumber.ToString & ".PAR"


        FileDialogSave.FileName = File
        FileDialogSave.Filter = "MR330 Parameter (*.par)|*.par"


        Result = FileDialogSave.ShowDialog()
        If Result = Windows.Forms.DialogResult.OK Then
            File = FileDialogSave.FileName
            Dim ext As String
            ext = Path.GetExtension(File)
            ' A name typed without an extension gets ".PAR".
            If (ext = String.Empty) Then
                File = File + ".PAR"
            End If

            DPath = Path.GetDirectoryName(FileDialogSave.FileName)

            Try
                ' FileMode.Create replaces an existing file of the same name.
                FileStream = New FileStream(File, FileMode.Create)
                StrWriter = New StreamWriter(FileStream)
                StrWriter.WriteLine("MR330 Parameter Settings")
                StrWriter.WriteLine("EXAMPLE INSTRUMENTS INC, Sample City, 555 0100")
                StrWriter.WriteLine("Date: " & Now.ToShortDateString & "  Time: " & Now.ToShortTimeString)
                StrWriter.WriteLine("Serial Number: " & SerialNumber)
                StrWriter.WriteLine("Firmware Version: " & FirmwareVersion)
                StrWriter.WriteLine(" ")
                StrWriter.WriteLine("<begin> ")

                For Each item In MR330.ListCommands
                    ' Only user, read/write parameters go into the file.
                    If (item.User = True) And (item.Access = clsMR330ModBusTalker.clsCommands.Mode.ReadWrite) Then
                        ' Each line is "register, value padded to six characters, command name",
                        ' e.g. "100,    42,  Name". GetUserParameters reads the same layout back,
                        ' and the padding is harmless there because Int32.TryParse accepts leading
                        ' spaces.
                        StrWriter.WriteLine(item.Register & "," & item.Value.PadLeft(6, " "c) & ",  " & item.Cmd)
                    End If
                Next

                StrWriter.WriteLine("<end> ")
                StrWriter.Close()

            Catch ex As Exception
                MessageBox.Show("File by Name " & File & " was not saved", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        End If


    End Sub


End Class



Public Class clsGetParameters

    Dim MR330 As clsMR330ModBusTalker

    Public WriteOnly Property SetMR330() As clsMR330ModBusTalker
        Set(ByVal value As clsMR330ModBusTalker)
            MR330 = value
        End Set
    End Property


    Public Sub GetUserParameters()
        Dim val As Integer
        Dim item As clsMR330ModBusTalker.clsCommands
        Dim File As String = "MR330.PAR"
        Dim Result As DialogResult
        Dim openFileDialog1 As New OpenFileDialog
        Dim ReadingWait As New frmReadingWait

        ReadingWait.Show()
        MR330.ReadAll(MR330.ListCommands)
        ReadingWait.Close()

        File = openFileDialog1.FileName
        openFileDialog1.Filter = "MR330 Parameter (*.par)|*.par"
        openFileDialog1.Multiselect = False
        openFileDialog1.ReadOnlyChecked = False

        Result = openFileDialog1.ShowDialog()
        If (Result = DialogResult.OK) And openFileDialog1.CheckPathExists Then
            File = openFileDialog1.FileName
            If (Result = DialogResult.OK) Then
                Try
                    Dim FileStream As New FileStream(File, FileMode.Open)
                    Dim StrReader As New StreamReader(FileStream)
                    Dim readText As String
                    Dim ItemVal(2) As String
                    'search for line <begin>
                    Do
                        readText = StrReader.ReadLine
                        ' Only the first seven characters are compared, ignoring case, so "<begin>
                        ' " with a trailing space matches.
                        val = String.Compare(readText, 0, "<begin>", 0, 7, StringComparison.OrdinalIgnoreCase)
                    Loop Until (readText Is Nothing) Or (val = 0)

                    ' Reaching the end without a begin marker loads nothing.
                    If readText Is Nothing Then
                        MessageBox.Show("No Parameters loaded ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        StrReader.Close()
                        Return
                    End If

                    Do
                        readText = StrReader.ReadLine
                        If readText IsNot Nothing Then
                            ItemVal = readText.Split(","c)
                            ' Only three-field lines are used, so header lines, "<end> " and any
                            ' line whose command name holds a comma are skipped.
                            If ItemVal.Length = 3 Then
                                ' The first field must be numeric, or CInt throws and the whole
                                ' load stops in the catch below.
                                val = CInt(ItemVal(0))
                                item = clsMR330ModBusTalker.clsCommands.FindItem(val, MR330.ListCommands)
                                If Not item Is Nothing Then
                                    ' A value that is not an integer is skipped and that register
                                    ' is not written.
                                    If (Int32.TryParse(ItemVal(1), val)) Then
                                        item.Value = CStr(Int32.Parse(ItemVal(1)))
                                        MR330.WriteCmd(item)
                                    End If

                                End If
                            End If
                        End If
                    Loop While readText IsNot Nothing
                    StrReader.Close()


                Catch
                    MessageBox.Show("No File by Name " & File & " found!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Else
            MessageBox.Show("No Parameters loaded ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
