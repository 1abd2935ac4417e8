Public Class clsDiagnosticReport
#Region "Class Data Elements"
    ''' <summary> Class build to communicate with an MR330 unit </summary>
    Private MR330 As clsMR330ModBusTalker

    Private FileDialogSave As SaveFileDialog = New SaveFileDialog
#End Region


#Region "Class Get-Set Functions"

    ''' <summary>
    ''' <para> This routine stores a MR-330 Unit Class for communication.</para>
    ''' <para>   Properties(SET ONLY)</para>
    ''' </summary>
    ''' <value><para>Data Communication Class with an MR-330 Unit.</para> </value>
    ''' <remarks>Required for the critical communication class.</remarks>
    Public WriteOnly Property SetMR330() As clsMR330ModBusTalker
        Set(ByVal value As clsMR330ModBusTalker)
            Me.MR330 = value
        End Set
    End Property

#End Region

#Region "Class Methods"


    ''' <summary>
    ''' <para> Takes Status data from and MR330 unit and diagnostic information and </para>
    ''' <para> reports the contents to a *.TXT file. </para>
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DiagnosticReport()
        Dim CMD As clsMR330ModBusTalker.clsCommands

        Dim SER_NUM As String
        Dim FW_VERS As String
        Dim Status As clsMR330ModBusTalker.clsStatus
        Dim PG_Path As String
        Dim PG_File_Stream As System.IO.FileStream
        Dim PG_File As System.IO.StreamWriter
        Dim Ex As Exception
        Dim Y As Integer
        Dim I As Integer
        Dim W As Integer
        Dim PG_File_Local As String


        ' 1.0 Read in All Status and Commands from MR330
        Dim LoadForm As frmReadingWait = New frmReadingWait
        LoadForm.Show()

        Threading.Thread.Sleep(200)
        ' ListCommands must be filled here before the serial number and firmware lookups below.
        ' The wait form stays up only for this read.
        MR330.ReadAll(MR330.ListCommands)
        LoadForm.Close()

        ' Retrieve the Serial Number
        CMD = clsMR330ModBusTalker.clsCommands.FindItem(clsMR330ModBusTalker.enumReadWrite_reg.Serial_number, MR330.ListCommands)
        ' A missing serial number register gives the placeholder, so the file name and header still form.
        If CMD Is Nothing Then
            SER_NUM = "SSSSS"
        Else
            SER_NUM = CMD.Value
        End If

        ' Retrieve the PRAG Version Number
        CMD = clsMR330ModBusTalker.clsCommands.FindItem(clsMR330ModBusTalker.enumReadWrite_reg.FIRMWARE_VERSION, MR330.ListCommands)
        If CMD Is Nothing Then
            FW_VERS = "VVVVV"
        Else
            FW_VERS = CMD.Value
        End If

        '   Ask for the Operator for a File Path

        ' 2.0 Save Status and Command List to Directory

        PG_File_Local = "MR330-" + SER_NUM.ToString + "_REPORT.TXT"
        FileDialogSave.FileName = PG_File_Local

        FileDialogSave.Filter = "MR330 Diagnostic Report (*.TXT)|*.txt"

        Dim RES As DialogResult = FileDialogSave.ShowDialog 'Begins Data Saving'
        If RES = DialogResult.OK Then
            ' Error counts and raw CCD data are read only after the operator picks a file, so a
            ' cancel skips both reads.
            MR330.R040_ErrorCounts()
            Threading.Thread.Sleep(50) ' Free Up the CPU to give CCD Data
            MR330.R800_GetRawCCD_Data()

            Dim PG_Extension As String
            PG_File_Local = FileDialogSave.FileName
            PG_Extension = System.IO.Path.GetExtension(PG_File_Local)
            ' A name typed with no extension gets ".PAR", not ".TXT".
            If PG_Extension = String.Empty Then PG_File_Local = PG_File_Local + ".PAR"

            PG_Path = System.IO.Path.GetDirectoryName(FileDialogSave.FileName)

            Try

                ' FileMode.Create overwrites any existing file of the same name. Any failure from
                ' here to Close ends in the message below.
                PG_File_Stream = New System.IO.FileStream(PG_File_Local, IO.FileMode.Create)
                PG_File = New System.IO.StreamWriter(PG_File_Stream)

                PG_File.WriteLine("MR330 Diagnostic Report")
                PG_File.WriteLine("Example Instruments Inc, Springfield, 555 0100")
                PG_File.WriteLine("Date: " + Now.ToShortDateString + "  Time: " + Now.ToShortTimeString)
                PG_File.WriteLine("Serial Number: " + SER_NUM)
                PG_File.WriteLine("Firmware Version: " + FW_VERS)
                PG_File.WriteLine("------------------------------------------------------------------ ")
                PG_File.WriteLine("")
                PG_File.WriteLine("   Parameter List")
                PG_File.WriteLine("   --------------")


                For Each CMD In MR330.ListCommands
                    ' Commands whose text from position 3 on is "FC5" are left out of the report.
                    If CMD.Cmd.Substring(3) <> "FC5" Then
                        ' Register is right-aligned in 8 columns, the name is dot-filled to 24 and
                        ' the value is dot-filled on the left to 10. Longer text is not cut.
                        PG_File.WriteLine(CMD.Register.PadLeft(8, " ") + "  " + CMD.Cmd.PadRight(24, ".") + CMD.Value.PadLeft(10, "."))
                    End If
                Next

                PG_File.WriteLine("")
                PG_File.WriteLine("")

                PG_File.WriteLine("     Status List")
                PG_File.WriteLine("     -----------")

                For Each Status In MR330.StatusList

                    PG_File.WriteLine(Status.Number.ToString.PadLeft(8, " ") + "  " + Status.Description.PadRight(24, ".") + Status.ErrorCount.ToString.PadLeft(7, "."))

                Next


                PG_File.WriteLine("")
                PG_File.WriteLine("")
                PG_File.WriteLine("")
                PG_File.WriteLine("Graph Data")
                PG_File.WriteLine("----------")

                ' One line per sample, 250 in all, as "index,raw,marker".
                For I = 0 To 249
                    Y = 0
                    ' W starts at 0 and moves on only on a match, so bit locations must rise for
                    ' all of them to be marked. The clamp keeps W at 11 or below.
                    If I = MR330.Act_BitLocation(W) Then
                        ' For example, a PeakY of 200 gives a marker of 200/2 - 20 = 80. Every
                        ' other line gets 0.
                        Y = CInt(MR330.Act_Video_PeakY / 2 - 20)
                        W = W + 1
                        If W > 11 Then W = 11
                    End If
                    PG_File.WriteLine(I.ToString.PadLeft(4, " "c) & "," & MR330.CCD_Raw_Data(I).ToString & "," & Y.ToString.PadLeft(4, " "c))
                Next
                PG_File.WriteLine("")
                PG_File.WriteLine("---End Report".PadRight(30, "-"c))
                PG_File.Close()

            Catch Ex

                If PG_File_Stream IsNot Nothing Then PG_File_Stream.Close()
                MessageBox.Show("File by Name " + PG_File_Local + " was not saved", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        End If

    End Sub

#End Region


End Class
