''' <summary>
''' The clock window as the program runs it: started from a data file, then driven through its
''' menus and controls. The timer's tick is raised directly, as the running program's timer does
''' every second.
''' </summary>
Public Class ClockWindowTests
    Implements IDisposable

    Private m_frm As frmMain

    Private Function StartForm() As Date
        Return WithinSecond(Sub()
                                If m_frm IsNot Nothing Then m_frm.Dispose()
                                m_frm = New frmMain()
                                m_frm.Show()
                            End Sub)
    End Function

    Private Function Tick() As Date
        Return WithinSecond(Sub() GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m_frm.timTicker, {EventArgs.Empty}))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_frm.Dispose()
    End Sub

    <Fact>
    Public Sub StartReadsSettingsShowsTheTimeAndCollapsesToTheLEDs()
        UseDataFile("iColor=3", "iXPos=60", "iYPos=50")
        SetClock(15)

        Dim dt As Date = StartForm()

        Assert.Equal(New Point(60, 50), m_frm.Location)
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
        m_frm.cboLEDFormat.SelectedIndex = 1
        Dim dt As Date = Tick()

        Assert.Equal(RowsFor(15, dt), RowsLEDs(m_frm, 2))
        Assert.False(m_frm.picHrsMaj1.Visible Or m_frm.picSecMin1.Visible)
        m_frm.cmdDoneOptions.PerformClick()
        Assert.Equal(iVerticalHeight - (m_frm.picHrsMaj1.Top - m_frm.picHrsMaj2.Top), m_frm.Height)
    End Sub

    <Fact>
    Public Sub ChosenColourLightsTheLEDs()
        UseDataFile()
        SetClock(15)
        StartForm()

        m_frm.cboLEDColors.SelectedIndex = 3
        Dim dt As Date = Tick()

        Assert.Equal(ColumnsFor(15, dt), ColumnsLEDs(m_frm, 4))
    End Sub

    <Fact>
    Public Sub TwelveHourFormatShowsAfternoonHoursFromOneAndTwentyFourHourFormatAsTheyAre()
        UseDataFile("iFormat=1")
        SetClock(15)
        StartForm()
        Assert.True(m_frm.rad12h.Checked)
        Dim dt As Date = Tick()
        Assert.Equal(ColumnsFor(3, dt), ColumnsLEDs(m_frm, 2))

        m_frm.rad24h.PerformClick()
        dt = Tick()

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

End Class
