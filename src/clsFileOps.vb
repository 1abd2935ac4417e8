' Writes one measurement as a CSV file and reads such a file back. The file has a header of
' settings and device data, then a "Begin DATA" line, then rows of time, position, velocity and
' acceleration. On save, the named overload fixes the file name and calls the unnamed one. That
' overload fills the shared FHeader, calls PrepareFile to open LogFile and write the header,
' writes the rows and closes the file. On load, GetCSVFile opens the file, passes each header line
' to Parse until "Begin DATA", then fills three arrays from the rows. GetTimeStampedFilename also
' stores its result in myFileName, which GetFileName reads.
Imports System.IO
Imports System.Text

Public Class clsFileOps


    ''' <summary>
    ''' Replaced by the Filename setter or by GetTimeStampedFilename. That generated name has no
    ''' ".csv" on it.
    ''' </summary>
    Private myFileName As String = "Test.csv"
    ''' <summary>
    ''' The serial number is held as an Integer behind a String property. Text such as "00123" goes
    ''' back out as "123", and text that is not numeric fails to convert in the setter.
    ''' </summary>
    Private myModel As String, mySerialNumber As Integer, myFirmwareVersion As String
    Private mySoftwareVersion As String

    ''' <summary>
    ''' The one header object is reused for every save, so each field keeps the value it got in the
    ''' last call.
    ''' </summary>
    Private FHeader As New clsCSV_Data
    ''' <summary>
    ''' PrepareFile opens this writer and SaveMeasurements closes it. Only one file is open for
    ''' writing at a time.
    ''' </summary>
    Private LogFile As StreamWriter
    ''' <summary>
    ''' ASCII encoding, so characters outside ASCII in titles or comments are replaced in the
    ''' written file.
    ''' </summary>
    Private ASCII As New ASCIIEncoding
    Private InputFile As StreamReader
    ''' <summary>
    ''' None of the save or load code shown reads this; it is only exposed through
    ''' SetHrdwrTimeIntvl.
    ''' </summary>
    Private HrdwrTimeIntrvl As Double = 1.17647
    ''' <summary>
    ''' True gives a name made from the settings prefix and the time. The named SaveMeasurements
    ''' overload sets it to False for a single call.
    ''' </summary>
    Private GenerateFileName As Boolean = True

    Public Sub New()
        FHeader.Filename = "Test.CSV"
    End Sub

    ''' <summary>
    ''' Holds the header fields with their defaults plus the three sample arrays that GetCSVFile
    ''' fills. Parse writes into these fields and PrepareFile reads them.
    ''' </summary>
    Class clsCSV_Data
        '************************************
        Public Title As String = "Positioning System"
        Public DDate As String = ""
        Public TTime As String = ""
        Public Subject As String = "P1"
        Public Comment As String = ""
        Public Filename As String = "Test.CSV"
        Public Path As String = "Test.CSV"
        ''' <summary>
        ''' Declared as String, so the 60 is stored as "60". GetCSVFile later divides it as a number
        ''' by SamplingInterval.
        ''' </summary>
        Public Duration As String = 60
        Public SamplingInterval As Double = 2.0
        Public Smoothposition As Integer = 20
        Public SmoothVelocity As Integer = 4
        Public SmoothAccel As Integer = 5
        Public DeltaTime As Integer = 5
        Public TriggerLevel As Double = 15.0
        Public PreTrigger As Integer = 10
        Public YScaleMinimum As Integer = -10
        Public YScaleMaximum As Integer = 90
        Public YVelMinimum As Integer = 0
        Public YVelMaximum As Integer = 100
        Public YAccelMinimum As Integer = -100
        Public YAccelMaximum As Integer = 100
        Public Model As String = "MR330"
        Public Firmware As String = "1.10"
        Public SerialNumber As String = "99999"
        '************************************
        Public DataP(), DataV(), DataA() As Double
        '************************************
    End Class

    Public Property FirmwareVersion() As String
        Get
            Return myFirmwareVersion
        End Get
        Set(value As String)
            myFirmwareVersion = value
        End Set
    End Property

    Public Property Model() As String
        Get
            Return myModel
        End Get
        Set(value As String)
            myModel = value
        End Set
    End Property

    Public Property SerialNumber() As String
        Get
            Return mySerialNumber
        End Get
        Set(value As String)
            mySerialNumber = value
        End Set
    End Property


    Public Property Filename() As String
        Get
            Return myFileName
        End Get
        Set(value As String)
            myFileName = value
        End Set
    End Property

    Public Sub SaveMeasurements(ByVal Filename As String, ByVal Filepath As String, _
                                ByRef DataP() As Double, ByRef DataV() As Double, _
                                ByRef DataA() As Double, ByVal LogTime As Integer, _
                                ByVal TimeOccurred As DateTime)
        FHeader.Filename = Filename
        FHeader.Path = Filepath
        ' Turns off the time-stamped name so the caller's name and path are used. It is set back
        ' afterwards, also when the save fails, so later calls without a name get a generated one again.
        GenerateFileName = False
        Try
            SaveMeasurements(DataP, DataV, DataA, LogTime, TimeOccurred)
        Finally
            GenerateFileName = True
        End Try
    End Sub

    ''' <summary>
    ''' Saves the three arrays with their header. DataP decides the row count, and each row's time
    ''' is the index times SamplingInterval.
    ''' </summary>
    Public Sub SaveMeasurements(ByRef DataP() As Double, ByRef DataV() As Double, _
                                ByRef DataA() As Double, ByVal LogTime As Integer, _
                                ByVal TimeOccurred As DateTime)

        Dim Tm As Double
        Dim Indx As Integer
        Dim WStrg As String
        '******************************************************************
        If GenerateFileName Then
            FHeader.Filename = GetTimeStampedFilename(My.Settings.FilePrefix, TimeOccurred) & ".csv"
            FHeader.Path = My.Settings.LogFilePath
        End If
        FHeader.Title = My.Settings.ChartTitle
        FHeader.Subject = My.Settings.Subject
        FHeader.Duration = My.Settings.LogTime
        FHeader.TTime = GetTimeString(TimeOccurred)
        FHeader.DDate = GetNowDateString()
        FHeader.SamplingInterval = My.Settings.SampleInterval
        FHeader.Comment = My.Settings.Comment
        FHeader.Smoothposition = My.Settings.SmoothPosition
        FHeader.SmoothVelocity = My.Settings.SmoothVelocity
        FHeader.SmoothAccel = My.Settings.SGFilter
        FHeader.DeltaTime = My.Settings.DeltaTime
        FHeader.TriggerLevel = My.Settings.Trigger
        FHeader.YScaleMaximum = My.Settings.YAxisPosMax
        FHeader.YScaleMinimum = My.Settings.YAxisPosMin
        FHeader.YVelMaximum = My.Settings.YAxisVeloMax
        FHeader.YVelMinimum = My.Settings.YAxisVeloMin
        FHeader.YAccelMaximum = My.Settings.YAxisAccelMax
        FHeader.YAccelMinimum = My.Settings.YAxisAccelMin
        ' These come from the class properties, not from the settings. When unset, they write as
        ' empty text, or "0" for the serial number.
        FHeader.Model = myModel
        FHeader.Firmware = myFirmwareVersion
        FHeader.SerialNumber = mySerialNumber
        ' Must come before the loop, because it creates LogFile and writes every header line
        ' before the first data row.
        PrepareFile(FHeader)
        '******************************************************************
        Application.DoEvents()

        ' DataV and DataA must be at least as long as DataP; the file is closed either way.
        Try
            ' Tm starts at 0 and grows by the sampling interval. With 2.0 the rows start "0.000,",
            ' "2.000,", "4.000," and so on, each followed by three values with five decimals.
            For Indx = 0 To DataP.Length - 1
                WStrg = DataP(Indx).ToString("0.00000") & "," & DataV(Indx).ToString("0.00000") & "," & DataA(Indx).ToString("0.00000")
                LogFile.WriteLine(Tm.ToString("0.000") & "," & WStrg)
                Tm = Tm + FHeader.SamplingInterval
            Next Indx
        Finally
            LogFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The day is not padded but the month is: day 5 of month 3 gives "5.03." and then the year.
    ''' </summary>
    Public Function GetNowDateString() As String
        Dim DT As DateTime = Now

        Return (DT.Day & "." & DT.Month.ToString.PadLeft(2, "0") & "." & DT.Year)
    End Function

    ''' <summary>
    ''' The hour is not padded, while minutes and seconds are: 9:05:07 stays "9:05:07".
    ''' </summary>
    Public Function GetTimeString(ByVal MyDateTime As DateTime) As String
        Return (MyDateTime.Hour & ":" & MyDateTime.Minute.ToString.PadLeft(2, "0") & ":" & MyDateTime.Second.ToString.PadLeft(2, "0"))
    End Function

    Public Function GetNowTimeString() As String
        Return GetTimeString(Now)
    End Function

    Public Property SetHrdwrTimeIntvl() As Double
        Get
            Return HrdwrTimeIntrvl
        End Get
        Set(ByVal value As Double)
            HrdwrTimeIntrvl = value
        End Set
    End Property

    ''' <summary>
    ''' Strips the extension, so "Run_x.csv" gives "Run_x"; a name from GetTimeStampedFilename comes
    ''' back unchanged.
    ''' </summary>
    Public ReadOnly Property GetFileName() As String
        Get
            Return System.IO.Path.GetFileNameWithoutExtension(myFileName)
        End Get
    End Property

    ''' <summary>
    ''' Writes the result into myFileName as a side effect, so GetFileName reflects the last
    ''' generated name.
    ''' </summary>
    Public Function GetTimeStampedFilename(ByVal Prefix As String, _
                                           ByVal TimeOccurred As DateTime) As String
        myFileName = Prefix & "_" & TimeOccurred.Year.ToString & TimeOccurred.Month.ToString.PadLeft(2, "0") & TimeOccurred.Day.ToString.PadLeft(2, "0") & _
                                    "-" & TimeOccurred.Hour.ToString.PadLeft(2, "0") & TimeOccurred.Minute.ToString.PadLeft(2, "0") & TimeOccurred.Second.ToString.PadLeft(2, "0")

        Return myFileName
    End Function


    ''' <summary>
    ''' Overwrites any existing file, since append is False. The path and name are joined with "/".
    ''' Each header line starts with a label whose first four letters Parse recognizes when the file
    ''' is read back.
    ''' </summary>
    Private Sub PrepareFile(ByVal Header As clsCSV_Data)
        LogFile = New StreamWriter(Header.Path _
                                   & "/" & Header.Filename, _
                                   False, _
                                   ASCII)
        LogFile.WriteLine("Position Measuring System - by SYRAVEX")
        LogFile.WriteLine("Title," & Header.Title)
        ' The apostrophe becomes part of the value, and Parse stores it unchanged in DDate and
        ' TTime.
        LogFile.WriteLine("Date,'" & Header.DDate)
        LogFile.WriteLine("Time,'" & Header.TTime)
        LogFile.WriteLine("Subject," & Header.Subject)
        LogFile.WriteLine("Comment," & Header.Comment)
        LogFile.WriteLine("Path," & Header.Path)
        LogFile.WriteLine("File," & Header.Filename)
        ' Takes the value straight from the settings. This equals Header.Duration, which
        ' SaveMeasurements set from the same setting.
        LogFile.WriteLine("Duration [ms]," & My.Settings.LogTime)
        LogFile.WriteLine("Sampling Interval [ms]," & Header.SamplingInterval.ToString("0.0000"))
        LogFile.WriteLine("Smooth Factor," & Header.Smoothposition)
        LogFile.WriteLine("Velocity Smoothing," & Header.SmoothVelocity)
        LogFile.WriteLine("Acceleration Smoothing," & Header.SmoothAccel)
        LogFile.WriteLine("Delta Time Span," & Header.DeltaTime)
        LogFile.WriteLine("Y-Scale [mm]," & Header.YScaleMinimum.ToString & "," _
                          & Header.YScaleMaximum.ToString)
        LogFile.WriteLine("Y-Velocity [mm/s]," _
                          & Header.YVelMinimum.ToString & "," _
                          & Header.YVelMaximum.ToString)
        LogFile.WriteLine("Y-Acceleration [mm/s2]," _
                          & Header.YAccelMinimum.ToString & "," _
                          & Header.YAccelMaximum.ToString)
        ' Three values on one line; Parse reads them back as fields 1 to 3 under the "mode" case.
        LogFile.WriteLine("Model," & Header.Model & "," & Header.Firmware & _
                          "," & Header.SerialNumber)
        LogFile.WriteLine(" ")
        ' The leading space makes this line start with " tim", so Parse does not take it for the
        ' "Time" line. The blank line above is shorter than four characters and is skipped.
        LogFile.WriteLine(" Time [ms], Position [mm], Velocity [mm/s], Acceleration [mm/s2]")
        LogFile.WriteLine("Begin DATA")
    End Sub

    ''' <summary>
    ''' Returns True only for the "Begin DATA" line. Any other line sets the field chosen by its
    ''' first four letters, ignoring case, or is ignored. "Velocity Smoothing,4" gives "velo" and
    ''' sets SmoothVelocity to 4, while the first line gives "posi" and matches nothing.
    ''' </summary>
    Private Function Parse(ByVal Strg As String, _
                           ByVal CSV_Data As clsCSV_Data) As Boolean
        Dim LData(6), Temp As String
        Dim BeginData = False

        ' The two added fields make indexes 1 and 2 exist even for a line with no comma. A
        ' "Model,X" line then yields "zzzz" as its firmware and serial.
        LData = (Strg & ",zzzz,zzzz").Split(",")

        If LData(0).Length < 4 Then Return False
        Temp = LData(0).Substring(0, 4).ToLower
        Select Case Temp
            Case "titl" : CSV_Data.Title = LData(1)
            Case "date" : CSV_Data.DDate = LData(1)
            Case "time" : CSV_Data.TTime = LData(1)
            Case "loca" : CSV_Data.Subject = LData(1)
            Case "comm" : CSV_Data.Comment = LData(1)
            Case "file" : CSV_Data.Filename = LData(1)
            Case "path" : CSV_Data.Path = LData(1)
            ' A value that is not numeric throws here. GetCSVFile catches it and returns False.
            Case "dura" : CSV_Data.Duration = CInt(LData(1))
            Case "samp" : CSV_Data.SamplingInterval = CDbl(LData(1))
            Case "subj" : CSV_Data.Subject = LData(1)
            Case "pre-" : CSV_Data.PreTrigger = CInt(LData(1))
            Case "y-sc" : CSV_Data.YScaleMinimum = CInt(LData(1))
                CSV_Data.YScaleMaximum = CInt(LData(2))
            Case "y-ve" : CSV_Data.YVelMinimum = CInt(LData(1))
                CSV_Data.YVelMaximum = CInt(LData(2))
            Case "y-ac" : CSV_Data.YAccelMinimum = CInt(LData(1))
                CSV_Data.YAccelMaximum = CInt(LData(2))
            Case "mode" : CSV_Data.Model = LData(1)
                CSV_Data.Firmware = LData(2)
                CSV_Data.SerialNumber = LData(3)
            Case "smoo" : CSV_Data.Smoothposition = CInt(LData(1))
            Case "velo" : CSV_Data.SmoothVelocity = CInt(LData(1))
            Case "acce" : CSV_Data.SmoothAccel = CInt(LData(1))
            Case "delt" : CSV_Data.DeltaTime = CInt(LData(1))
            Case "begi" : BeginData = True
        End Select
        Return BeginData
    End Function


    ''' <summary>
    ''' Fills CSV_Data from the file. It returns True when the rows read come close to Duration
    ''' divided by SamplingInterval.
    ''' </summary>
    Public Function GetCSVFile(ByVal FilePath As String, _
                               ByRef CSV_Data As clsCSV_Data) As Boolean
        Dim WL, X, ArySize As Integer
        Dim DatRow(2) As String
        Dim RzStrg As String
        Dim P(), V(), A() As Double

        InputFile = Nothing
        ' Any error while opening counts as one failed try, followed by a 10 ms pause. After 101
        ' failures, a missing file included, the function returns False.
        Do
            Try
                InputFile = New StreamReader(FilePath)
            Catch ex As Exception
                WL = WL + 1
                Threading.Thread.Sleep(10)
            End Try
            Application.DoEvents()
        Loop Until Not InputFile Is Nothing Or WL > 100

        If WL > 100 Then
            Return False
        Else
            Try
                ' A file still being written may end before "Begin DATA"; its sample count then does not fit.
                Do
                    RzStrg = InputFile.ReadLine
                    If Parse(RzStrg, CSV_Data) Then Exit Do
                Loop Until InputFile.EndOfStream
                '                  ------------------------------ we need + 1 because to index begins with 0
                Dim SampleCount As Double = CSV_Data.Duration / CSV_Data.SamplingInterval
                If Double.IsNaN(SampleCount) OrElse SampleCount < 0 OrElse _
                   SampleCount > InputFile.BaseStream.Length Then
                    InputFile.Close()
                    InputFile.Dispose()
                    Return False
                End If
                ArySize = CInt(SampleCount)
                ' CInt rounds, and ReDim bounds are upper indexes: 30 gives 31 slots, 0 to 30.
                ReDim P(ArySize), V(ArySize), A(ArySize)
                X = 0
                ' Reads at most ArySize + 1 rows, so extra rows after that are ignored.
                Do While InputFile.EndOfStream = False AndAlso X <= ArySize
                    RzStrg = InputFile.ReadLine & " ,"
                    DatRow = RzStrg.Split(",")
                    ' The time column, field 0, is not read. Sample X simply takes the X-th data
                    ' row.
                    If Double.IsNaN(DatRow(1)) = False Then P(X) = Double.Parse(DatRow(1))
                    If Double.IsNaN(DatRow(2)) = False Then V(X) = Double.Parse(DatRow(2))
                    If Double.IsNaN(DatRow(3)) = False Then A(X) = Double.Parse(DatRow(3))
                    X = X + 1
                Loop
                InputFile.Close()
                ' The arrays are handed over even when the result below is False.
                CSV_Data.DataP = P
                CSV_Data.DataV = V
                CSV_Data.DataA = A
                '                           -------------- XL-zu-Wizard hat das -3 nötig 11.09.2012 
                If X >= (CSV_Data.Duration / CSV_Data.SamplingInterval) - 3 Then
                    GetCSVFile = True
                Else
                    GetCSVFile = False
                End If
                InputFile.Close()
                InputFile.Dispose()
            Catch ex As Exception
                ' A header or data value that does not convert, as in a short or foreign row, fails
                ' the read, and the file is closed.
                InputFile.Close()
                Return False
            End Try
        End If

    End Function

End Class
