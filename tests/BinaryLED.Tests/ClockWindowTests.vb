''' <summary>
''' The clock window as the program runs it: started from a data file, then driven through its
''' menus and controls. The timer's tick is raised directly, as the running program's timer does
''' every second.
''' </summary>
Public Class ClockWindowTests
    Implements IDisposable

    ''' <summary>
    ''' The form under test. StartForm replaces it, and Dispose releases it when the test ends.
    ''' </summary>
    Private m_frm As frmMain

    ''' <summary>
    ''' Any earlier form is disposed first, so a test can start the window again. The returned time
    ''' is the second in which the form was built and shown, and the LEDs show that time.
    ''' </summary>
    Private Function StartForm() As Date
        Return WithinSecond(Sub()
                                If m_frm IsNot Nothing Then m_frm.Dispose()
                                m_frm = New frmMain()
                                m_frm.Show()
                            End Sub)
    End Function

    ''' <summary>
    ''' Raises an event as the control itself does, through its protected On method.
    ''' </summary>
    Private Shared Sub Raise(oControl As Object, strMethod As String, e As EventArgs)
        ' GetMethod with NonPublic and Instance finds the protected On method the control
        ' inherits, and the event args are passed as its only argument.
        oControl.GetType().GetMethod(strMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oControl, {e})
    End Sub

    Private Sub Tick()
        ' Raises the timer's Tick at once, so tests never wait out the interval.
        Raise(m_frm.timTicker, "OnTick", EventArgs.Empty)
    End Sub

    Private Sub ClickPanel(sbp As StatusBarPanel)
        Raise(m_frm.stbStatus, "OnPanelClick", New StatusBarPanelClickEventArgs(sbp, MouseButtons.Left, 1, 0, 0))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_frm.Dispose()
    End Sub

    <Fact>
    Public Sub StartReadsSettingsShowsTheTimeAndCollapsesToTheLEDs()
        ' Colour 3 and position 60,50 replace the defaults of 2 and 40,30.
        UseDataFile("iColor=3", "iXPos=60", "iYPos=50")
        SetClock(15)

        Dim dt As Date = StartForm()

        Assert.Equal(New Point(60, 50), m_frm.Location)
        ' When collapsed, the client area ends where the options group starts, so the group lies
        ' outside it.
        Assert.Equal(m_frm.grpOptions.Left, m_frm.ClientSize.Width)
        Assert.Equal(ColumnsFor(15, dt), ColumnsLEDs(m_frm, 3))
    End Sub

    <Fact>
    Public Sub HorizontalLayoutShowsThreeRowsAndCollapsesOneRowShorter()
        UseDataFile()
        SetClock(15)
        StartForm()
        Dim iVerticalHeight As Integer = m_frm.Height

        m_frm.mnuToolsOptions.PerformClick()
        ' Index 1 is the horizontal layout, and a tick is needed before the LEDs show it.
        m_frm.cboLEDFormat.SelectedIndex = 1
        Dim dt As Date = WithinSecond(AddressOf Tick)

        Assert.Equal(RowsFor(15, dt), RowsLEDs(m_frm, 2))
        ' Row 1 has no place in the horizontal layout, which uses only rows 8, 4 and 2.
        Assert.False(m_frm.picHrsMaj1.Visible Or m_frm.picSecMin1.Visible)
        m_frm.cmdDoneOptions.PerformClick()
        ' After Done, the window is shorter than the vertical one by the spacing between rows 2
        ' and 1.
        Assert.Equal(iVerticalHeight - (m_frm.picHrsMaj1.Top - m_frm.picHrsMaj2.Top), m_frm.Height)
    End Sub

    <Fact>
    Public Sub ChosenColourLightsTheLEDs()
        UseDataFile()
        SetClock(15)
        StartForm()

        ' The colour is set without opening Options and shows at the next tick. Index 3 lights
        ' image 4, because image 0 is the unlit LED.
        m_frm.cboLEDColors.SelectedIndex = 3
        Dim dt As Date = WithinSecond(AddressOf Tick)

        Assert.Equal(ColumnsFor(15, dt), ColumnsLEDs(m_frm, 4))
    End Sub

    <Fact>
    Public Sub TwelveHourFormatShowsAfternoonHoursFromOneAndTwentyFourHourFormatAsTheyAre()
        UseDataFile("iFormat=1")
        SetClock(15)
        StartForm()
        Assert.True(m_frm.rad12h.Checked)
        Dim dt As Date = WithinSecond(AddressOf Tick)
        ' At 15:10 in 12-hour format, the hour columns read 03.
        Assert.Equal(ColumnsFor(3, dt), ColumnsLEDs(m_frm, 2))

        m_frm.rad24h.PerformClick()
        dt = WithinSecond(AddressOf Tick)

        Assert.Equal(ColumnsFor(15, dt), ColumnsLEDs(m_frm, 2))
    End Sub

    <Fact>
    Public Sub OptionsExpandsTheWindowAndDoneCollapsesIt()
        UseDataFile()
        StartForm()
        Dim szCollapsed As Size = m_frm.Size

        m_frm.mnuToolsOptions.PerformClick()

        Assert.True(m_frm.grpOptions.Visible)
        Assert.False(m_frm.mnuToolsOptions.Enabled)
        Assert.True(m_frm.ClientSize.Width >= m_frm.cmdDoneOptions.Right)

        m_frm.cmdDoneOptions.PerformClick()

        Assert.False(m_frm.grpOptions.Visible)
        Assert.True(m_frm.mnuToolsOptions.Enabled)
        Assert.Equal(szCollapsed, m_frm.Size)
    End Sub

    <Fact>
    Public Sub AlarmPanelSetsTheAlarmWithItsIconAndDoneClosesIt()
        UseDataFile()
        StartForm()

        ClickPanel(m_frm.sbpAlarm)
        Assert.True(m_frm.grpAlarm.Visible)
        Assert.False(m_frm.mnuToolsAlarms.Enabled)
        m_frm.timAlarmTime.Value = Today.AddHours(7)
        ' Setting the 7:00 alarm puts an icon on the alarm panel.
        m_frm.cmdSetAlarm.PerformClick()
        Assert.NotNull(m_frm.sbpAlarm.Icon)
        m_frm.cmdDoneAlarm.PerformClick()
        Assert.False(m_frm.grpAlarm.Visible)
        Assert.True(m_frm.mnuToolsAlarms.Enabled)
    End Sub

    <Fact>
    Public Sub SavedAlarmIsSetAtStartAndUnsetClearsIt()
        ' A saved bAlarm=1 sets the alarm at start. Unsetting it and then exiting writes bAlarm=0.
        UseDataFile("bAlarm=1", "iAlarmH=7")
        StartForm()
        Assert.NotNull(m_frm.sbpAlarm.Icon)

        m_frm.mnuToolsAlarms.PerformClick()
        m_frm.cmdUnsetAlarm.PerformClick()

        Assert.Null(m_frm.sbpAlarm.Icon)
        m_frm.mnuFileExit.PerformClick()
        Assert.Equal({"0"}, Saved("bAlarm"))
    End Sub

    <Fact>
    Public Sub AlarmSecondOpensTheMessageBoxOnItsOwnThreadAlsoWhenTheNextTickComesLate()
        UseDataFile()
        StartForm()
        SetClock(15)
        m_frm.mnuToolsAlarms.PerformClick()
        ' The clock was just set to 15:10:30, so the alarm falls one second after the current
        ' time.
        m_frm.timAlarmTime.Value = Now.AddSeconds(1)
        m_frm.cmdSetAlarm.PerformClick()

        Tick()
        ' The two-second gap means no tick lands on the alarm second itself, and the second tick
        ' must still raise the alarm.
        Threading.Thread.Sleep(2000)
        Tick()

        Dim frmBox As Form = Nothing
        ' The alarm box is found by its title, waiting up to 50 times 100 ms for it to appear.
        For i As Integer = 1 To 50
            frmBox = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "BinaryClock ALARM!!!")
            If frmBox IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotNull(frmBox)
        ' InvokeRequired shows that the box belongs to another thread, so it is closed through
        ' Invoke on that thread.
        Assert.True(frmBox.InvokeRequired)
        frmBox.Invoke(New Action(AddressOf frmBox.Close))
    End Sub

    <Fact>
    Public Sub FirstPanelShowsTheTimeForFiveTicks()
        UseDataFile()
        StartForm()
        ' The clock at :10:30 leaves about 30 seconds before the minute changes, so strTime, taken
        ' once, stays what the panel should show.
        SetClock(15)

        ClickPanel(m_frm.sbpMain)
        Dim strTime As String = Now.ToShortTimeString()
        For i As Integer = 1 To 4
            Tick()
        Next
        ' The time stays through the first four ticks and is cleared by the fifth.
        Assert.Equal(strTime, m_frm.sbpMain.Text)

        Tick()
        Assert.Equal("", m_frm.sbpMain.Text)
    End Sub

    <Fact>
    Public Sub PMIconFollowsTheHourInTwelveHourFormat()
        UseDataFile("iFormat=1")
        SetClock(15)
        StartForm()
        ' 15:10 in 12-hour format is PM and shows the icon; after the clock moves to 9:10, a tick
        ' removes it.
        Assert.NotNull(m_frm.sbpAMPM.Icon)

        SetClock(9)
        Tick()

        Assert.Null(m_frm.sbpAMPM.Icon)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyVersionAndDoneClosesIt()
        UseDataFile()
        StartForm()
        Dim v As Version = GetType(frmMain).Assembly.GetName().Version

        m_frm.mnuHelpAbout.PerformClick()

        Assert.True(m_frm.grpAbout.Visible)
        Assert.False(m_frm.mnuHelpAbout.Enabled)
        Assert.Equal(String.Format("Version {0}.{1} (Build: {2}, Revision: {3})", v.Major, v.Minor, v.Build, v.Revision), m_frm.lblVersion.Text)
        m_frm.cmdDoneAbout.PerformClick()
        Assert.False(m_frm.grpAbout.Visible)
        Assert.True(m_frm.mnuHelpAbout.Enabled)
    End Sub

    <Fact>
    Public Sub HelpTopicsHandsReadmeToXdgOpenAndTheWindowStaysOpen()
        UseDataFile()
        StartForm()
        Dim strDir As String = Path.GetDirectoryName(SysConfig.g_strDataFile)
        Dim strOpened As String = Path.Combine(strDir, "opened")
        ' Writes a script named xdg-open that saves its first argument to opened.new and then
        ' renames it, so the polling loop never reads a half-written file.
        File.WriteAllText(Path.Combine(strDir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & strOpened & ".new"" && mv """ & strOpened & ".new"" """ & strOpened & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(strDir, "xdg-open")).WaitForExit()
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        ' The temporary folder goes first on PATH so the help command finds this script, and the
        ' Finally puts PATH back for the tests that follow.
        Environment.SetEnvironmentVariable("PATH", strDir & ":" & strPath)
        Try
            m_frm.mnuHelpTopics.PerformClick()
            For i As Integer = 1 To 50
                If File.Exists(strOpened) Then Exit For
                Threading.Thread.Sleep(100)
            Next
        Finally
            Environment.SetEnvironmentVariable("PATH", strPath)
        End Try

        ' Help gets readme.html as its argument, and the window stays open.
        Assert.Equal("readme.html", File.ReadAllText(strOpened).Trim())
        Assert.True(m_frm.Visible)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ExitOrClosingSavesEverySettingAndTheNextStartRestoresThem(bExit As Boolean)
        UseDataFile()
        StartForm()
        m_frm.mnuToolsOptions.PerformClick()
        ' Colour index 2 is saved as iColor 3 and layout index 1 as iConfig 1, and 12-hour gives
        ' iFormat 1.
        m_frm.cboLEDColors.SelectedIndex = 2
        m_frm.cboLEDFormat.SelectedIndex = 1
        m_frm.rad12h.PerformClick()
        m_frm.cmdDoneOptions.PerformClick()
        m_frm.Location = New Point(70, 80)
        m_frm.mnuToolsAlarms.PerformClick()
        ' 16:05:09 is saved as 16, 5 and 9, with iAlarmAMPM 1.
        m_frm.timAlarmTime.Value = Today.Add(New TimeSpan(16, 5, 9))
        m_frm.cmdSetAlarm.PerformClick()

        ' The Exit menu and closing the window must both write the settings.
        If bExit Then m_frm.mnuFileExit.PerformClick() Else m_frm.Close()

        Assert.Equal({"1", "1", "3", "70", "80", "16", "5", "9", "1", "1"}, Saved("iFormat", "iConfig", "iColor", "iXPos", "iYPos", "iAlarmH", "iAlarmM", "iAlarmS", "iAlarmAMPM", "bAlarm"))
        StartForm()
        Assert.Equal({2, 1}, {m_frm.cboLEDColors.SelectedIndex, m_frm.cboLEDFormat.SelectedIndex})
        Assert.True(m_frm.rad12h.Checked)
        Assert.Equal(New Point(70, 80), m_frm.Location)
        Assert.Equal(New TimeSpan(16, 5, 9), m_frm.timAlarmTime.Value.TimeOfDay)
        Assert.NotNull(m_frm.sbpAlarm.Icon)
    End Sub

End Class
