''' <summary>
''' Shared steps: a temporary data file, the faked clock and reading the LEDs off the form.
''' </summary>
Module TestSupport

    Private ReadOnly m_aDefaults() As String = {"[Engine.Data]", "iFormat=0", "iConfig=0", "iColor=2", "iXPos=40", "iYPos=30", "iAlarmH=0", "iAlarmM=0", "iAlarmS=0", "iAlarmAMPM=0", "bAlarm=0"}

    ''' <summary>
    ''' Points the program at a new temporary data and key file, written through CFS with the
    ''' default settings changed by the given "key=value" lines.
    ''' </summary>
    Public Sub UseDataFile(ParamArray aChanges() As String)
        Dim strDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim aLines() As String = CType(m_aDefaults.Clone(), String())

        Directory.CreateDirectory(strDir)
        SysConfig.g_strKeyFile = Path.Combine(strDir, "sis.ice")
        SysConfig.g_strDataFile = Path.Combine(strDir, "data.snow")
        For Each strChange As String In aChanges
            Dim strKey As String = strChange.Split("="c)(0) & "="
            aLines(Array.FindIndex(aLines, Function(s) s.StartsWith(strKey))) = strChange
        Next
        CFS.WriteFile(SysConfig.g_strDataFile, aLines, True)
    End Sub

    ''' <summary>
    ''' The values that the data file holds now, read as the program reads them.
    ''' </summary>
    Public Function Saved(ParamArray aKeys() As String) As String()
        Using f As New frmMain()
            Return aKeys.Select(Function(strKey) f.GetEngineData(SysConfig.g_strEngineDataSection, strKey)).ToArray()
        End Using
    End Function

    ''' <summary>
    ''' The test command runs under libfaketime, which reads the clock from this file: the clock
    ''' jumps to iHour:10:30 today and runs on from there.
    ''' </summary>
    Public Sub SetClock(iHour As Integer)
        File.WriteAllText(Environment.GetEnvironmentVariable("FAKETIME_TIMESTAMP_FILE"), Now.ToString("@yyyy-MM-dd ") & iHour.ToString("00") & ":10:30")
    End Sub

    ''' <summary>
    ''' Runs act until it runs within one clock second, and returns that time.
    ''' </summary>
    Public Function WithinSecond(act As Action) As Date
        Do
            Dim dtStart As Date = Now
            act()
            If Now.ToString("HHmmss") = dtStart.ToString("HHmmss") Then Return dtStart
        Loop
    End Function

    Public Function Bits(iValue As Integer, iWidth As Integer) As String
        Return Convert.ToString(iValue, 2).PadLeft(iWidth, "0"c)
    End Function

    Private Function PixelOf(img As Image) As Color
        Return CType(img, Bitmap).GetPixel(8, 8)
    End Function

    ''' <summary>
    ''' "1" for each box showing the image of iColor, "0" for the unlit image, "?" for anything
    ''' else.
    ''' </summary>
    Public Function LEDs(f As frmMain, iColor As Integer, ParamArray aNames() As String) As String
        Dim strLEDs As String = ""
        For Each strName As String In aNames
            Dim c As Color = PixelOf(CType(f.Controls(strName), PictureBox).Image)
            strLEDs &= If(c = PixelOf(f.imgLEDs.Images(iColor)), "1", If(c = PixelOf(f.imgLEDs.Images(0)), "0", "?"))
        Next
        Return strLEDs
    End Function

    ''' <summary>
    ''' The vertical layout: six columns of 8-4-2-1, hours, minutes and seconds, tens first.
    ''' </summary>
    Public Function ColumnsLEDs(f As frmMain, iColor As Integer) As String
        Dim strLEDs As String = ""
        For Each strDigit As String In {"HrsMaj", "HrsMin", "MinMaj", "MinMin", "SecMaj", "SecMin"}
            strLEDs &= LEDs(f, iColor, "pic" & strDigit & "8", "pic" & strDigit & "4", "pic" & strDigit & "2", "pic" & strDigit & "1")
        Next
        Return strLEDs
    End Function

    Public Function ColumnsFor(iHour As Integer, dt As Date) As String
        Return Bits(iHour \ 10, 4) & Bits(iHour Mod 10, 4) & Bits(dt.Minute \ 10, 4) & Bits(dt.Minute Mod 10, 4) & Bits(dt.Second \ 10, 4) & Bits(dt.Second Mod 10, 4)
    End Function

    ''' <summary>
    ''' The horizontal layout: rows 8, 4 and 2 of the six columns, each a six-bit number.
    ''' </summary>
    Public Function RowsLEDs(f As frmMain, iColor As Integer) As String
        Dim strLEDs As String = ""
        For Each strRow As String In {"8", "4", "2"}
            strLEDs &= LEDs(f, iColor, "picHrsMaj" & strRow, "picHrsMin" & strRow, "picMinMaj" & strRow, "picMinMin" & strRow, "picSecMaj" & strRow, "picSecMin" & strRow)
        Next
        Return strLEDs
    End Function

    Public Function RowsFor(iHour As Integer, dt As Date) As String
        Return Bits(iHour, 6) & Bits(dt.Minute, 6) & Bits(dt.Second, 6)
    End Function

End Module
