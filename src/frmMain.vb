' Runs a binary clock window that redraws grids of LED picture boxes from a CBinaryClock object on
' each timer tick. It keeps the layout, colour, time format, window position and one daily alarm
' in a section of a plain-text settings file. Load reads every setting through GetEngineData and
' builds the LED arrays and the per-layout delegate tables. It must create the clock object before
' it sets the combo boxes and radio buttons, because their change handlers redraw through that
' object. The layout index m_iLEDConfig (0 vertical, 1 horizontal) picks the entry in each
' delegate table and in the collapsed-size array, so those arrays must keep that order. Closing,
' or File Exit, writes every setting back through PutEngineData and then disposes the form.
Option Strict On
Option Explicit On 

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Resources
Imports System.Threading

Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

#Region " MEMBER DATA "

    ''' <summary>
    ''' Set by a click on status panel 0, which shows the time; timTicker_Tick counts m_iTicker up
    ''' and clears the text on the fifth tick.
    ''' </summary>
    Private m_bShowTime As Boolean
    Private m_iTicker As Integer
    ''' <summary>
    ''' Starts at construction time, so the first tick's alarm check covers the span since the form
    ''' was created.
    ''' </summary>
    Private m_dtLastTick As Date = Now
    Private m_bAM As Boolean
    Private m_bHasAlarm As Boolean

    Private m_icoAlarm As Icon
    Private m_icoAMPM As Icon
    Private m_icoShowTime As Icon

    Private m_iAlarmHour As Integer
    Private m_iAlarmMinute As Integer
    Private m_iAlarmSecond As Integer
    ''' <summary>
    ''' Only saved and restored; the alarm check in timTicker_Tick reads m_iAlarmHour in 24-hour
    ''' form instead.
    ''' </summary>
    Private m_iAlarmAMPM As Integer

    ''' <summary>
    ''' Holds 1 to 4 as in LED_COLORS and is used directly as an index into imgLEDs, whose index 0
    ''' is the unlit image that ResetImages applies.
    ''' </summary>
    Private m_iLEDColor As Integer
    Private m_iLEDConfig As Integer
    Private m_iTimeFormat As Integer

    Private m_szOriginalV As Size
    Private m_szOriginalH As Size
    Private m_szExpanded As Size
    ''' <summary>
    ''' Indexed by m_iLEDConfig: entry 0 is the vertical collapsed size and entry 1 the horizontal
    ''' one.
    ''' </summary>
    Private m_aOriginalSize() As Size

    ''' <summary>
    ''' Each per-digit array is ordered by the numeric suffix 8, 4, 2, 1, so element i of the
    ''' matching bit array from m_oBC lights element i here.
    ''' </summary>
    Private m_picHrsMaj() As PictureBox
    Private m_picHrsMin() As PictureBox
    Private m_picMinMaj() As PictureBox
    Private m_picMinMin() As PictureBox
    Private m_picSecMaj() As PictureBox
    Private m_picSecMin() As PictureBox
    ''' <summary>
    ''' These three group one suffix (8, 4 or 2) across all six digit columns for the horizontal
    ''' layout, where _layoutH hides every box with suffix 1.
    ''' </summary>
    Private m_picHrs() As PictureBox
    Private m_picMin() As PictureBox
    Private m_picSec() As PictureBox

    Private m_oBC As CBinaryClock
    ''' <summary>
    ''' Delegate tables indexed by m_iLEDConfig, so entry 0 must be the vertical routine and entry 1
    ''' the horizontal one.
    ''' </summary>
    Private m_pfnResetLEDs() As _DResetLEDSub
    Private m_pfnUpdateLEDs() As _DUpdateLEDSub
    Private m_pfnLayout() As _DLayoutSub

#End Region

#Region " ENUMS "

    ''' <summary>
    ''' Starting at 1 lets a colour value double as its image index; the colour combo index is this
    ''' value minus 1.
    ''' </summary>
    Private Enum LED_COLORS As Integer
        BLUE = 1
        GREEN
        RED
        YELLOW
    End Enum

    Private Enum TIME_FORMATS As Integer
        H24 = 0
        H12
    End Enum

    ''' <summary>
    ''' These values are the indices into the delegate tables, m_aOriginalSize and cboLEDFormat.
    ''' </summary>
    Private Enum LED_CONFIG As Integer
        VERTICAL = 0
        HORIZONTAL
    End Enum

#End Region

#Region " DELEGATES "

    Private Delegate Sub _DLayoutSub()
    Private Delegate Sub _DResetLEDSub()
    Private Delegate Sub _DUpdateLEDSub()

#End Region

#Region " EVENT HANDLERS "

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '  Set version.

        Dim strVersion As String = Application.ProductVersion
        Dim strMajor As String
        Dim strMinor As String
        Dim strBuild As String
        Dim strRevision As String
        Dim aVersion() As String

        aVersion = strVersion.Split(CChar("."))
        strMajor = aVersion(0)
        strMinor = aVersion(1)
        strBuild = aVersion(2)
        strRevision = aVersion(3)

        lblVersion.Text = "Version " & strMajor & "." & strMinor & " (Build: " & strBuild & ", Revision: " & strRevision & ")"

        '  Set icons.

        Dim resources As New ResourceManager(GetType(frmMain))
        m_icoShowTime = CType(resources.GetObject("icoShowTime"), Icon)
        m_icoAMPM = CType(resources.GetObject("icoAMPM"), Icon)
        m_icoAlarm = CType(resources.GetObject("icoAlarm"), Icon)

        sbpMain.Icon = m_icoShowTime

        '  Set arrays.

        m_picHrsMaj = New PictureBox() {picHrsMaj8, picHrsMaj4, picHrsMaj2, picHrsMaj1}
        m_picHrsMin = New PictureBox() {picHrsMin8, picHrsMin4, picHrsMin2, picHrsMin1}
        m_picMinMaj = New PictureBox() {picMinMaj8, picMinMaj4, picMinMaj2, picMinMaj1}
        m_picMinMin = New PictureBox() {picMinMin8, picMinMin4, picMinMin2, picMinMin1}
        m_picSecMaj = New PictureBox() {picSecMaj8, picSecMaj4, picSecMaj2, picSecMaj1}
        m_picSecMin = New PictureBox() {picSecMin8, picSecMin4, picSecMin2, picSecMin1}
        m_picHrs = New PictureBox() {picHrsMaj8, picHrsMin8, picMinMaj8, picMinMin8, picSecMaj8, picSecMin8}
        m_picMin = New PictureBox() {picHrsMaj4, picHrsMin4, picMinMaj4, picMinMin4, picSecMaj4, picSecMin4}
        m_picSec = New PictureBox() {picHrsMaj2, picHrsMin2, picMinMaj2, picMinMin2, picSecMaj2, picSecMin2}

        m_pfnLayout = New _DLayoutSub() {AddressOf _layoutV, AddressOf _layoutH}
        m_pfnResetLEDs = New _DResetLEDSub() {AddressOf _resetV, AddressOf _resetH}
        m_pfnUpdateLEDs = New _DUpdateLEDSub() {AddressOf _updateV, AddressOf _updateH}

        '  Set sizes: collapsed keeps the LED columns, which end where the panels begin, and
        '  horizontal drops the unused bottom LED row. Both read the controls, which the form may
        '  have scaled to its font.

        m_szExpanded = Me.Size
        ' Outer border width plus the client x where grpOptions starts; a 400-wide form with 392
        ' client width and grpOptions.Left 150 collapses to 158.
        m_szOriginalV = New Size(Me.Width - Me.ClientSize.Width + grpOptions.Left, Me.Height)
        ' Subtracts one row pitch, the gap between the tops of picHrsMaj2 and picHrsMaj1; if those
        ' are 60 and 90, a 300-high form becomes 270.
        m_szOriginalH = New Size(m_szOriginalV.Width, m_szOriginalV.Height - (picHrsMaj1.Top - picHrsMaj2.Top))
        m_aOriginalSize = New Size() {m_szOriginalV, m_szOriginalH}

        '  Load settings.

        Dim strLEDFormat As String = GetEngineData(g_strEngineDataSection, "iFormat")
        Dim strLEDLayout As String = GetEngineData(g_strEngineDataSection, "iConfig")
        Dim strColor As String = GetEngineData(g_strEngineDataSection, "iColor")

        Dim strXPos As String = GetEngineData(g_strEngineDataSection, "iXPos")
        Dim strYPos As String = GetEngineData(g_strEngineDataSection, "iYPos")

        Dim strAlarmH As String = GetEngineData(g_strEngineDataSection, "iAlarmH")
        Dim strAlarmM As String = GetEngineData(g_strEngineDataSection, "iAlarmM")
        Dim strAlarmS As String = GetEngineData(g_strEngineDataSection, "iAlarmS")
        Dim strAlarmAMPM As String = GetEngineData(g_strEngineDataSection, "iAlarmAMPM")
        Dim strHasAlarm As String = GetEngineData(g_strEngineDataSection, "bAlarm")

        m_iTimeFormat = Integer.Parse(strLEDFormat)
        m_iLEDConfig = Integer.Parse(strLEDLayout)
        m_iLEDColor = Integer.Parse(strColor)
        m_iAlarmHour = Integer.Parse(strAlarmH)
        m_iAlarmMinute = Integer.Parse(strAlarmM)
        m_iAlarmSecond = Integer.Parse(strAlarmS)
        ' Any nonzero stored value counts as an alarm being set.
        m_bHasAlarm = Integer.Parse(strHasAlarm) <> 0
        m_iAlarmAMPM = Integer.Parse(strAlarmAMPM)

        '  Set window location.

        Me.Location = New Point(Integer.Parse(strXPos), Integer.Parse(strYPos))

        '  Set current alarm time.

        timAlarmTime.Value = New DateTime(Now.Year, Now.Month, Now.Day, m_iAlarmHour, m_iAlarmMinute, m_iAlarmSecond)

        '  Set alarm if necessary.

        If m_bHasAlarm Then
            ' Reuses the button handler, which reads hour, minute and second back from the picker,
            ' derives m_iAlarmAMPM and shows the alarm icon.
            Me.cmdSetAlarm_Click(New Object, New EventArgs)
        End If

        '  Create BinaryClock Object and initialize settings.

        m_oBC = New CBinaryClock(m_iTimeFormat, m_iLEDConfig)

        cboLEDColors.SelectedIndex = m_iLEDColor - 1
        cboLEDFormat.SelectedIndex = m_iLEDConfig

        m_pfnLayout(m_iLEDConfig).Invoke()

        Collapse()

        '  Check correct time format.

        If m_oBC.Format = TIME_FORMATS.H12 Then
            rad12h.Checked = True
            rad24h.Checked = False
        Else
            rad12h.Checked = False
            rad24h.Checked = True
        End If

        '  Update lights and do initial FrameMove.

        FrameMove()

    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        TerminateApp()

    End Sub

    Private Sub timTicker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timTicker.Tick

        FrameMove()

        If m_bShowTime = True Then

            m_iTicker += 1

            If m_iTicker >= 5 Then
                m_bShowTime = False
                sbpMain.Text = ""
                m_iTicker = 0
            End If

        End If

        '  Check Alarm.

        Dim dtNow As Date = Now

        If m_bHasAlarm Then
            ' A late tick can skip the alarm second, so the alarm goes off once its next time
            ' after the last tick has come.
            Dim dtAlarm As Date = m_dtLastTick.Date.Add(New TimeSpan(m_iAlarmHour, m_iAlarmMinute, m_iAlarmSecond))
            ' With the alarm at 07:00:00, a last tick at 06:59:59.4 and now at 07:00:00.6, today's
            ' 07:00 lies after the last tick and not after now, so it fires; on the next tick
            ' 07:00 is no longer after the last tick, moves to tomorrow and does not fire again.
            If dtAlarm <= m_dtLastTick Then
                dtAlarm = dtAlarm.AddDays(1)
            End If
            If dtAlarm <= dtNow Then
                ' The message box runs on its own thread, so ticks and redraws go on while it is
                ' open; each firing starts a new thread.
                Dim oThread As New Threading.Thread(AddressOf AlarmProc)
                oThread.Start()
            End If
        End If

        m_dtLastTick = dtNow

    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click

        TerminateApp()

    End Sub

    Private Sub mnuToolsOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsOptions.Click

        OpenOptions()

    End Sub

    Private Sub mnuHelpTopics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpTopics.Click

        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' On Unix the file is handed to xdg-open; elsewhere Process.Start opens it through its
            ' file association, relative to the working directory.
            Process.Start("xdg-open", "readme.html")
        Else
            Process.Start("readme.html")
        End If

    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click

        OpenAbout()

    End Sub

    Private Sub cboLEDColors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLEDColors.SelectedIndexChanged

        m_iLEDColor = cboLEDColors.SelectedIndex + 1
        FrameMove()

    End Sub

    Private Sub cboLEDFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLEDFormat.SelectedIndexChanged

        ' Changes the mode on the clock object and the visible boxes, then redraws; the window
        ' size is applied when the options panel collapses with the new index.
        m_iLEDConfig = cboLEDFormat.SelectedIndex
        m_oBC.Mode = m_iLEDConfig
        m_pfnLayout(m_iLEDConfig).Invoke()
        FrameMove()

    End Sub

    Private Sub cmdDoneOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoneOptions.Click

        CloseOptions()

    End Sub

    Private Sub cmdDoneAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoneAbout.Click

        CloseAbout()

    End Sub

    Private Sub rad12h_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad12h.CheckedChanged

        ' Skips any change until Load has created m_oBC; rad12h's Checked flag alone decides the
        ' format.
        If IsNothing(m_oBC) = False Then

            If rad12h.Checked Then
                m_oBC.Format = TIME_FORMATS.H12
                m_iTimeFormat = TIME_FORMATS.H12
            Else
                m_oBC.Format = TIME_FORMATS.H24
                m_iTimeFormat = TIME_FORMATS.H24
            End If

            Me.FrameMove()

        End If

    End Sub

    Private Sub mnuToolsAlarms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsAlarms.Click

        OpenAlarm()

    End Sub

    Private Sub cmdDoneAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoneAlarm.Click

        CloseAlarm()

    End Sub

    Private Sub stbStatus_PanelClick(ByVal sender As Object, ByVal e As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles stbStatus.PanelClick

        ' Panels are told apart by reference: panel 0 shows the time briefly and panel 2 opens the
        ' alarm panel.
        If Object.ReferenceEquals(e.StatusBarPanel, stbStatus.Panels(0)) Then

            sbpMain.Text = Date.Now.ToShortTimeString()
            m_bShowTime = True

        ElseIf Object.ReferenceEquals(e.StatusBarPanel, stbStatus.Panels(2)) Then

            OpenAlarm()

        End If

    End Sub

    Private Sub cmdSetAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetAlarm.Click

        sbpAlarm.Icon = m_icoAlarm

        m_iAlarmHour = timAlarmTime.Value.Hour
        ' Hours 13 to 23 set the flag and hours 0 to 12 clear it.
        If m_iAlarmHour > 12 Then
            m_iAlarmAMPM = 1
        Else
            m_iAlarmAMPM = 0
        End If

        m_iAlarmMinute = timAlarmTime.Value.Minute
        m_iAlarmSecond = timAlarmTime.Value.Second

        m_bHasAlarm = True

    End Sub

    Private Sub cmdUnsetAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnsetAlarm.Click

        sbpAlarm.Icon = Nothing

        m_bHasAlarm = False

    End Sub

#End Region

#Region " MEMBER FUNCTIONS "

    ''' <summary>
    ''' Runs on the worker thread started by timTicker_Tick, so MessageBox.Show blocks only that
    ''' thread.
    ''' </summary>
    Private Sub AlarmProc()

        MessageBox.Show("BEEP!!! BEEP!!! BEEP!!!", "BinaryClock ALARM!!!", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub

    ''' <summary>
    ''' Each PutEngineData call reads and rewrites the whole data file, so this saves the file once
    ''' per setting.
    ''' </summary>
    Private Sub TerminateApp()
        '  Save Settings.

        PutEngineData(g_strEngineDataSection, "iFormat", CStr(m_iTimeFormat))
        PutEngineData(g_strEngineDataSection, "iConfig", CStr(m_iLEDConfig))
        PutEngineData(g_strEngineDataSection, "iColor", CStr(m_iLEDColor))
        PutEngineData(g_strEngineDataSection, "iXPos", CStr(Me.Location.X))
        PutEngineData(g_strEngineDataSection, "iYPos", CStr(Me.Location.Y))
        PutEngineData(g_strEngineDataSection, "iAlarmH", CStr(m_iAlarmHour))
        PutEngineData(g_strEngineDataSection, "iAlarmM", CStr(m_iAlarmMinute))
        PutEngineData(g_strEngineDataSection, "iAlarmS", CStr(m_iAlarmSecond))

        Dim strHasAlarm As String = "0"

        If m_bHasAlarm Then
            strHasAlarm = "1"
        End If

        PutEngineData(g_strEngineDataSection, "bAlarm", strHasAlarm)

        PutEngineData(g_strEngineDataSection, "iAlarmAMPM", CStr(m_iAlarmAMPM))

        '  EndApp.

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Scans lines for one that equals strSection exactly, then searches the following lines for
    ''' strField until the first blank line.
    ''' </summary>
    Public Function GetEngineData(ByVal strSection As String, ByVal strField As String) As String

        Dim strTempString() As String
        Dim strData As String
        Dim iLoop As Integer
        Dim iSection As Integer

        Try

            strTempString = CFS.ReadFile(g_strDataFile, True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "File Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        strData = ""
        iLoop = 0
        iSection = 0

        For Each strData In strTempString

            ' A line feed left at the start of a line is dropped, so header and blank-line tests
            ' compare equal.
            If strData <> "" AndAlso strData.Chars(0) = ControlChars.Lf Then
                strData = strData.Substring(1)
            End If

            ' Searching starts on the line after the header; the field may appear anywhere in the
            ' line and the first match wins.
            If iSection <> 0 Then
                If InStr(strData, strField) <> 0 Then
                    ' InStr is 1-based, so its result is the 0-based index just past "="; for
                    ' "iColor=3" it is 7 and Substring(7) yields "3".
                    Return strData.Substring(InStr(strData, "="))
                End If
            End If

            If strData = strSection Then
                iSection = iLoop + 1
            ElseIf iSection <> 0 And strData = "" Then
                Exit For
            End If

            iLoop = iLoop + 1

        Next

        ' Nothing is returned when the section or the field is not found, and also when the file
        ' cannot be read.
        Return Nothing

    End Function

    ''' <summary>
    ''' Rewrites the first line after the section header that contains strField as "field=value",
    ''' then writes all lines back; returns False after showing a message if either file step fails.
    ''' </summary>
    Public Function PutEngineData(ByVal strSection As String, ByVal strField As String, ByVal strData As String) As Boolean

        Dim strTempString() As String
        Dim strFormat As String
        Dim iLoop As Integer
        Dim iSection As Integer

        Try

            strTempString = CFS.ReadFile(g_strDataFile, True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "File Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        strFormat = ""
        iLoop = 0
        iSection = 0

        For Each strFormat In strTempString

            If strFormat <> "" AndAlso strFormat.Chars(0) = ControlChars.Lf Then
                strFormat = strFormat.Substring(1)
            End If

            ' Stores the line with its leading line feed removed, so the rewritten file keeps
            ' lines in that form.
            strTempString(iLoop) = strFormat

            If iSection <> 0 Then
                If InStr(strFormat, strField) <> 0 Then
                    strTempString(iLoop) = strField & "=" & strData
                    ' Clearing the flag limits the change to the first match; if no line matches,
                    ' no line is added.
                    iSection = 0
                End If
            End If

            If strFormat = strSection Then
                iSection = iLoop + 1
            End If

            iLoop = iLoop + 1

        Next

        Try

            CFS.WriteFile(g_strDataFile, strTempString, True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "File Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Hides the suffix-1 row for the horizontal layout; _layoutV shows it again.
    ''' </summary>
    Private Sub _layoutH()

        picSecMin1.Visible = False
        picSecMaj1.Visible = False
        picMinMin1.Visible = False
        picMinMaj1.Visible = False
        picHrsMin1.Visible = False
        picHrsMaj1.Visible = False

    End Sub

    Private Sub _layoutV()

        picSecMin1.Visible = True
        picSecMaj1.Visible = True
        picMinMin1.Visible = True
        picMinMaj1.Visible = True
        picHrsMin1.Visible = True
        picHrsMaj1.Visible = True

    End Sub

    Private Sub FrameMove()

        m_oBC.FrameMove()
        UpdateLEDs()

        If m_oBC.TimeOfDay = CBinaryClock.AMPM.PM Then
            sbpAMPM.Icon = m_icoAMPM
        Else
            sbpAMPM.Icon = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Resets first because UpdateLights only sets lit boxes and never clears one.
    ''' </summary>
    Private Sub UpdateLEDs()

        ResetLEDs()
        m_pfnUpdateLEDs(m_iLEDConfig).Invoke()

    End Sub

    Private Sub _updateV()

        UpdateLights(m_picSecMin, m_oBC.SecMin)
        UpdateLights(m_picSecMaj, m_oBC.SecMaj)
        UpdateLights(m_picMinMin, m_oBC.MinMin)
        UpdateLights(m_picMinMaj, m_oBC.MinMaj)
        UpdateLights(m_picHrsMin, m_oBC.HrsMin)
        UpdateLights(m_picHrsMaj, m_oBC.HrsMaj)

    End Sub

    Private Sub _updateH()

        UpdateLights(m_picHrs, m_oBC.Hrs)
        UpdateLights(m_picMin, m_oBC.Min)
        UpdateLights(m_picSec, m_oBC.Sec)

    End Sub

    ''' <summary>
    ''' aPics must be at least as long as aBits; a false bit leaves its box as ResetImages left it.
    ''' </summary>
    Private Sub UpdateLights(ByRef aPics() As PictureBox, ByVal aBits() As Boolean)

        Dim iLoop As Integer

        For iLoop = 0 To aBits.Length - 1

            If aBits(iLoop) Then
                aPics(iLoop).Image = imgLEDs.Images(m_iLEDColor)
            End If

        Next

    End Sub

    Private Sub ResetLEDs()

        m_pfnResetLEDs(m_iLEDConfig).Invoke()

    End Sub

    Private Sub _resetV()

        ResetImages(m_picHrsMaj)
        ResetImages(m_picHrsMin)
        ResetImages(m_picMinMaj)
        ResetImages(m_picMinMin)
        ResetImages(m_picSecMaj)
        ResetImages(m_picSecMin)

    End Sub

    Private Sub _resetH()

        ResetImages(m_picHrs)
        ResetImages(m_picMin)
        ResetImages(m_picSec)

    End Sub

    ''' <summary>
    ''' Gives every box in the array image 0 of imgLEDs, the unlit image.
    ''' </summary>
    Private Sub ResetImages(ByRef aPics() As PictureBox)

        Dim iLoop As Integer

        For iLoop = 0 To aPics.Length - 1
            aPics(iLoop).Image = imgLEDs.Images(0)
        Next

    End Sub

    Private Sub OpenOptions()

        Expand()
        grpOptions.Visible = True
        cmdDoneOptions.Visible = True
        mnuToolsOptions.Enabled = False

    End Sub

    Private Sub CloseOptions()

        Collapse()
        grpOptions.Visible = False
        cmdDoneOptions.Visible = False
        mnuToolsOptions.Enabled = True

    End Sub

    Private Sub OpenAbout()

        Expand()
        grpAbout.Visible = True
        cmdDoneAbout.Visible = True
        mnuHelpAbout.Enabled = False

    End Sub

    Private Sub CloseAbout()

        Collapse()
        grpAbout.Visible = False
        cmdDoneAbout.Visible = False
        mnuHelpAbout.Enabled = True

    End Sub

    Private Sub OpenAlarm()

        Expand()
        grpAlarm.Visible = True
        cmdDoneAlarm.Visible = True
        mnuToolsAlarms.Enabled = False

    End Sub

    Private Sub CloseAlarm()

        Collapse()
        grpAlarm.Visible = False
        cmdDoneAlarm.Visible = False
        mnuToolsAlarms.Enabled = True

    End Sub

    ''' <summary>
    ''' Every panel shares the same expanded size, taken from the designer size at Load.
    ''' </summary>
    Private Sub Expand()

        Me.Size = m_szExpanded

    End Sub

    ''' <summary>
    ''' Picks the collapsed size for the current layout, so vertical and horizontal modes collapse
    ''' to different heights.
    ''' </summary>
    Private Sub Collapse()

        Me.Size = m_aOriginalSize(m_iLEDConfig)

    End Sub

#End Region

End Class
