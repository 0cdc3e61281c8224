''' <summary>
''' CBinaryClock's bits for the current time, in both layouts and both hour formats.
''' </summary>
Public Class BinaryClockTests

    ''' <summary>
    ''' Turns the bits, in array order, into a string of 1s and 0s, so a whole set of arrays can be
    ''' checked against one expected string.
    ''' </summary>
    Private Shared Function Str(aBits() As Boolean) As String
        Return String.Concat(aBits.Select(Function(b) If(b, "1", "0")))
    End Function

    ''' <summary>
    ''' Each row gives the layout, the hour format, the hour the clock is set to, the hour the LEDs
    ''' should show and the expected TimeOfDay; in 12-hour format 15 shows as 3 PM, 0 as 12 AM and
    ''' 12 as 12 PM.
    ''' </summary>
    <Theory>
    <InlineData(CBinaryClock.CONFIG.VERTICAL, CBinaryClock.HOUR_FORMAT.H24, 15, 15, CBinaryClock.AMPM.AM)>
    <InlineData(CBinaryClock.CONFIG.VERTICAL, CBinaryClock.HOUR_FORMAT.H12, 15, 3, CBinaryClock.AMPM.PM)>
    <InlineData(CBinaryClock.CONFIG.VERTICAL, CBinaryClock.HOUR_FORMAT.H12, 9, 9, CBinaryClock.AMPM.AM)>
    <InlineData(CBinaryClock.CONFIG.VERTICAL, CBinaryClock.HOUR_FORMAT.H12, 12, 12, CBinaryClock.AMPM.PM)>
    <InlineData(CBinaryClock.CONFIG.VERTICAL, CBinaryClock.HOUR_FORMAT.H12, 0, 12, CBinaryClock.AMPM.AM)>
    <InlineData(CBinaryClock.CONFIG.HORIZONTAL, CBinaryClock.HOUR_FORMAT.H24, 15, 15, CBinaryClock.AMPM.AM)>
    <InlineData(CBinaryClock.CONFIG.HORIZONTAL, CBinaryClock.HOUR_FORMAT.H12, 15, 3, CBinaryClock.AMPM.PM)>
    <InlineData(CBinaryClock.CONFIG.HORIZONTAL, CBinaryClock.HOUR_FORMAT.H12, 9, 9, CBinaryClock.AMPM.AM)>
    <InlineData(CBinaryClock.CONFIG.HORIZONTAL, CBinaryClock.HOUR_FORMAT.H12, 12, 12, CBinaryClock.AMPM.PM)>
    <InlineData(CBinaryClock.CONFIG.HORIZONTAL, CBinaryClock.HOUR_FORMAT.H12, 0, 12, CBinaryClock.AMPM.AM)>
    Public Sub VerticalGivesFourBitsADigitAndHorizontalSixBitsAValue(iConfig As Integer, iFormat As Integer, iHour As Integer, iShown As Integer, iAMPM As Integer)
        SetClock(iHour)
        Dim oBC As New CBinaryClock(iFormat, iConfig)

        ' FrameMove must start and end within one second, so that the minute and second in dt are
        ' the ones it read.
        Dim dt As Date = WithinSecond(AddressOf oBC.FrameMove)

        If iConfig = CBinaryClock.CONFIG.VERTICAL Then
            Assert.Equal(ColumnsFor(iShown, dt), Str(oBC.HrsMaj) & Str(oBC.HrsMin) & Str(oBC.MinMaj) & Str(oBC.MinMin) & Str(oBC.SecMaj) & Str(oBC.SecMin))
        Else
            ' At 15:10:30 in 12-hour format this expects 00001100, 00101000 and 01111000: each
            ' value in six bits, then two zeros.
            Assert.Equal(Bits(iShown, 6) & "00" & Bits(dt.Minute, 6) & "00" & Bits(dt.Second, 6) & "00", Str(oBC.Hrs) & Str(oBC.Min) & Str(oBC.Sec))
        End If
        Assert.Equal(iAMPM, oBC.TimeOfDay)
    End Sub

End Class
