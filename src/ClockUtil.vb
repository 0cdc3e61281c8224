''' <summary>
''' Two helpers share this file: CFS reads and writes text files whose whole content can be passed
''' through CScrambleIC, and CBinaryClock turns the current time into Boolean bit arrays. CFS reads
''' its key from SysConfig.g_strKeyFile on every scrambled read or write. ReadFile and WriteFile
''' both use CrLf as the line separator, so one undoes the other. CBinaryClock picks its reset and
''' update routines from delegate arrays indexed by Mode and Format. Each FrameMove reads the clock,
''' replaces the bit arrays and refills them, so callers should read the properties after FrameMove.
''' </summary>
Public Class CFS
	''' <summary>
	''' Returns one element per CrLf-separated line. With bDec the whole file is decrypted first and
	''' then split, and a trailing CrLf yields a final empty element.
	''' </summary>
	Public Shared Function ReadFile( ByVal strFile As String, Optional ByVal bDec As Boolean = True ) As String()
		Dim strContents As String = CFS.ReadEntireFile( strFile, bDec )

		' Splits on the CrLf that WriteFile joins with.
		Return strContents.Split( New String() { ControlChars.CrLf }, StringSplitOptions.None )
	End Function
	''' <summary>
	''' Appends strLine and the writer's newline as plain text, with no pass through CScrambleIC.
	''' FileMode.Append creates the file if it is missing.
	''' </summary>
	Public Shared Sub WriteFileLine( ByVal strFile As String, ByVal strLine As String )
		Dim fs As New System.IO.FileStream( strFile, System.IO.FileMode.Append )
		Dim sw As New System.IO.StreamWriter( fs )

		sw.WriteLine( strLine )

		sw.Close()
	End Sub
	Private Shared Function ReadEntireFile( ByVal strFile As String, Optional ByVal bDec As Boolean = True ) As String
		' Because of OpenOrCreate, a missing file is created empty and read as an empty string
		' rather than raising an error.
		Dim fs As New System.IO.FileStream( strFile, System.IO.FileMode.OpenOrCreate )
		Dim sr As New System.IO.StreamReader( fs )
		Dim strContents As String = sr.ReadToEnd()

		sr.Close()

		If bDec Then
			Dim cs As New SICDLL.CScrambleIC
			' The key file is read with bDec False, so this recursion goes only one level deep.
			' The same key string is passed as both of the first two Decrypt arguments.
			Dim strKey As String = CFS.ReadEntireFile( SysConfig.g_strKeyFile, False )

			strContents = cs.Decrypt( strKey, strKey, SysConfig.g_strPK, strContents )
		End If

		Return strContents
	End Function
	''' <summary>
	''' FileMode.Create truncates any existing file. Lines are joined with CrLf and no trailing
	''' separator, so {"a","b"} becomes "a" CrLf "b", which ReadFile splits back into two elements.
	''' An empty array writes an empty string.
	''' </summary>
	Public Shared Sub WriteFile( ByVal strFile As String, ByVal strContents() As String, Optional ByVal bEnc As Boolean = True )
		Dim fs As New System.IO.FileStream( strFile, System.IO.FileMode.Create )
		Dim sw As New System.IO.StreamWriter( fs )
		Dim strEntire As String = ""

		For i As Integer = 0 To strContents.Length - 1
			Dim strLine As String = strContents( i )
			If i <> strContents.Length - 1 Then
				strEntire &= strLine & ControlChars.CrLf
			Else
				strEntire &= strLine
			End If
		Next

		' The joined text is encrypted as one string, matching ReadEntireFile, which decrypts the
		' whole file before splitting.
		If bEnc Then
			Dim cs As New SICDLL.CScrambleIC
			Dim strKey As String = CFS.ReadEntireFile( SysConfig.g_strKeyFile, False )
			Dim strEncStr As String = cs.Encrypt( strKey, strKey, SysConfig.g_strPK, strEntire )

			sw.Write( strEncStr )
		Else
			sw.Write( strEntire )
		End If

		sw.Close()
	End Sub
End Class
Public Class CBinaryClock
	''' <summary>
	''' Mode, Format and TimeOfDay are plain Integers whose values index the two-element delegate
	''' arrays. That means VERTICAL=0, HORIZONTAL=1, H24=0 and H12=1 must keep this order, and any
	''' other value throws on the next FrameMove.
	''' </summary>
	Enum CONFIG
		VERTICAL
		HORIZONTAL
	End Enum
	Enum AMPM
		AM
		PM
		NONE
	End Enum
	Enum HOUR_FORMAT
		H24
		H12
	End Enum
	Private Delegate Sub _DUpdateSub( ByVal cmaj As Integer, ByVal cmin As Integer )
	Private Delegate Sub _DResetSub()
	Private m_iConfig As Integer = 0
	Private m_iFormat As Integer = 0
	''' <summary>
	''' Set only by the 12-hour update paths. The 24-hour paths leave the last value in place, and
	''' NONE is never set here.
	''' </summary>
	Private m_iAMPM As Integer = 0
	''' <summary>
	''' Decimal digits of the last clock reading: Maj is the tens digit and Min the units digit.
	''' </summary>
	Private m_iHrsMaj As Integer = 0
	Private m_iHrsMin As Integer = 0
	Private m_iMinMaj As Integer = 0
	Private m_iMinMin As Integer = 0
	Private m_iSecMaj As Integer = 0
	Private m_iSecMin As Integer = 0

	''' <summary>
	''' Vertical mode uses all six arrays, with four elements per digit and the most significant bit
	''' at index 0. Horizontal mode uses only the three Maj arrays, with eight elements each holding
	''' the whole value, and leaves the Min arrays as they were.
	''' </summary>
	Private m_aSecMinBits() As Boolean
	Private m_aSecMajBits() As Boolean
	Private m_aMinMinBits() As Boolean
	Private m_aMinMajBits() As Boolean
	Private m_aHrsMinBits() As Boolean
	Private m_aHrsMajBits() As Boolean
	''' <summary>
	''' Each pair is indexed by m_iConfig, or by m_iFormat for the VF and HF arrays, so selecting a
	''' routine is a single array lookup.
	''' </summary>
	Private m_pfnUpdateSec() As _DUpdateSub = { _
		AddressOf _updateSecV, _
		AddressOf _updateSecH}
	Private m_pfnUpdateMin() As _DUpdateSub = { _
		AddressOf _updateMinV, _
		AddressOf _updateMinH}
	Private m_pfnUpdateHrs() As _DUpdateSub = { _
		AddressOf _updateHrsV, _
		AddressOf _updateHrsH}
	Private m_pfnUpdateHrsVF() As _DUpdateSub = { _
		AddressOf _updateHrsV24, _
		AddressOf _updateHrsV12}
	Private m_pfnUpdateHrsHF() As _DUpdateSub = { _
		AddressOf _updateHrsH24, _
		AddressOf _updateHrsH12}
	Private m_pfnReset() As _DResetSub = { _
		AddressOf _resetV, _
		AddressOf _resetH}
    ''' <summary>
    ''' ResetBits runs here so the arrays exist before the first FrameMove. It indexes by iConfig,
    ''' so an out-of-range value throws at construction.
    ''' </summary>
    Public Sub New(ByVal iHourFormat As Integer, ByVal iConfig As Integer)
		m_iFormat = iHourFormat
		m_iConfig = iConfig

		ResetBits()
	End Sub
	''' <summary>
	''' A new Mode or Format takes effect at the next FrameMove, which resets the arrays to the new
	''' mode's sizes.
	''' </summary>
	Public Property Mode() As Integer
		Get
			Return m_iConfig
		End Get
		Set(ByVal iValue As Integer)
			m_iConfig = iValue
		End Set
	End Property
	Public Property Format() As Integer
		Get
			Return m_iFormat
		End Get
		Set(ByVal iValue As Integer)
			m_iFormat = iValue
		End Set
	End Property
	Public Property TimeOfDay() As Integer
		Get
			Return m_iAMPM
		End Get
		Set(ByVal iValue As Integer)
			m_iAMPM = iValue
		End Set
	End Property
	Public ReadOnly Property SecMin() As Boolean()
		Get
			Return m_aSecMinBits
		End Get
	End Property
	Public ReadOnly Property SecMaj() As Boolean()
		Get
			Return m_aSecMajBits
		End Get
	End Property
	Public ReadOnly Property MinMin() As Boolean()
		Get
			Return m_aMinMinBits
		End Get
	End Property
	Public ReadOnly Property MinMaj() As Boolean()
		Get
			Return m_aMinMajBits
		End Get
	End Property
	Public ReadOnly Property HrsMin() As Boolean()
		Get
			Return m_aHrsMinBits
		End Get
	End Property
	Public ReadOnly Property HrsMaj() As Boolean()
		Get
			Return m_aHrsMajBits
		End Get
	End Property
	''' <summary>
	''' Hrs, Min and Sec return the Maj arrays, which hold the whole value in horizontal mode.
	''' </summary>
	Public ReadOnly Property Hrs() As Boolean()
		Get
			Return HrsMaj
		End Get
	End Property
	Public ReadOnly Property Min() As Boolean()
		Get
			Return MinMaj
		End Get
	End Property
	Public ReadOnly Property Sec() As Boolean()
		Get
			Return SecMaj
		End Get
	End Property
	''' <summary>
	''' ResetBits must run between reading the time and the updates, because UpdateBitField only
	''' ever sets True and stale bits would otherwise stay on. Since fresh arrays are assigned,
	''' arrays a caller fetched earlier keep their old values.
	''' </summary>
	Public Sub FrameMove()
		GetComponents( m_iHrsMaj, m_iHrsMin, m_iMinMaj, m_iMinMin, m_iSecMaj, m_iSecMin )
		ResetBits()
		UpdateSeconds( m_iSecMaj, m_iSecMin )
		UpdateMinutes( m_iMinMaj, m_iMinMin )
		UpdateHours( m_iHrsMaj, m_iHrsMin )
	End Sub
	Private Sub UpdateSeconds( ByVal secmaj As Integer, ByVal secmin As Integer )
		m_pfnUpdateSec( m_iConfig ).Invoke( secmaj, secmin )
	End Sub
	Private Sub _updateSecV( ByVal secmaj As Integer, ByVal secmin As Integer )
		UpdateBitField( secmin, m_aSecMinBits, 8 )
		UpdateBitField( secmaj, m_aSecMajBits, 8 )
	End Sub
	Private Sub _updateSecH( ByVal secmaj As Integer, ByVal secmin As Integer )
		' Joins the two digits back into the number, so 4 and 5 give "45" and then 45. With msb 32
		' this fills six of the eight elements, enough for 0 to 59.
		Dim str As String = "" & secmaj & "" & secmin
		Dim iSecs As Integer = Integer.Parse( str )

		UpdateBitField( iSecs, m_aSecMajBits, 32 )
	End Sub
	Private Sub UpdateMinutes( ByVal minmaj As Integer, ByVal minmin As Integer )
		m_pfnUpdateMin( m_iConfig ).Invoke( minmaj, minmin )
	End Sub
	Private Sub _updateMinV( ByVal minmaj As Integer, ByVal minmin As Integer )
		UpdateBitField( minmin, m_aMinMinBits, 8 )
		UpdateBitField( minmaj, m_aMinMajBits, 8 )
	End Sub
	Private Sub _updateMinH( ByVal minmaj As Integer, ByVal minmin As Integer )
		Dim str As String = "" & minmaj & "" & minmin
		Dim iMins As Integer = Integer.Parse( str )

		UpdateBitField( iMins, m_aMinMajBits, 32 )
	End Sub
	Private Sub UpdateHours( ByVal hrsmaj As Integer, ByVal hrsmin As Integer )
		m_pfnUpdateHrs( m_iConfig ).Invoke( hrsmaj, hrsmin )
	End Sub
	Private Sub _updateHrsV( ByVal hrsmaj As Integer, ByVal hrsmin As Integer )
		m_pfnUpdateHrsVF( m_iFormat ).Invoke( hrsmaj, hrsmin )
	End Sub
	Private Sub _updateHrsV24( ByVal hrsmaj As Integer, ByVal hrsmin As Integer )
		UpdateBitField( hrsmin, m_aHrsMinBits, 8 )
		UpdateBitField( hrsmaj, m_aHrsMajBits, 8 )
	End Sub
	''' <summary>
	''' hrsmaj and hrsmin are ByVal, so ParseDigits overwrites only these local copies with the
	''' digits of the 12-hour value.
	''' </summary>
	Private Sub _updateHrsV12( ByVal hrsmaj As Integer, ByVal hrsmin As Integer )
		Dim str As String = "" & hrsmaj & "" & hrsmin
		Dim iHrs As Integer = Integer.Parse( str )

		' 12 to 23 mark PM and 0 to 11 AM; the hour then runs 1 to 12, so 0 and 12 show as 12.
		If iHrs >= 12 Then
			iHrs -= 12
			m_iAMPM = AMPM.PM
		Else
			m_iAMPM = AMPM.AM
		End If
		If iHrs = 0 Then
			iHrs = 12
		End If

		str = iHrs

		' At 13:00 iHrs becomes 1, giving maj 0 and min 1. At 00:00 it becomes 12, giving maj 1
		' and min 2.
		Me.ParseDigits( hrsmaj, hrsmin, str )
		Me.UpdateBitField( hrsmin, m_aHrsMinBits, 8 )
		Me.UpdateBitField( hrsmaj, m_aHrsMajBits, 8 )
	End Sub
	Private Sub _updateHrsH( ByVal hrsmaj As Integer, ByVal hrsmin As Integer )
		m_pfnUpdateHrsHF( m_iFormat ).Invoke( hrsmaj, hrsmin )
	End Sub
	Private Sub _updateHrsH24( ByVal hrsmaj As Integer, ByVal hrsmin As Integer )
		Dim str As String = "" & hrsmaj & "" & hrsmin
		Dim iHrs As Integer = Integer.Parse( str )

		UpdateBitField( iHrs, m_aHrsMajBits, 32 )
	End Sub
	Private Sub _updateHrsH12( ByVal hrsmaj As Integer, ByVal hrsmin As Integer )
		Dim str As String = "" & hrsmaj & "" & hrsmin
		Dim iHrs As Integer = Integer.Parse( str )

		If iHrs >= 12 Then
			iHrs -= 12
			m_iAMPM = AMPM.PM
		Else
			m_iAMPM = AMPM.AM
		End If
		If iHrs = 0 Then
			iHrs = 12
		End If

		UpdateBitField( iHrs, m_aHrsMajBits, 32 )
	End Sub
	''' <summary>
	''' Greedy binary conversion that tests powers from msb downwards, one element per power,
	''' starting at index 0. For 45 with msb 32, the powers 32, 8, 4 and 1 are taken, so elements 0
	''' to 5 read True, False, True, True, False, True. The loop stops once val reaches 0, leaving
	''' lower elements as reset, and a val of 0 sets nothing.
	''' </summary>
	Private Sub UpdateBitField( ByVal val As Integer, ByRef aField() As Boolean, ByVal msb As Integer )
		Dim bit As Integer = 0

		Do
			If val >= msb Then
				aField( bit ) = True
				val -= msb
			End If

			' msb is an Integer, so the division result is converted back. By the time msb would
			' drop below 1, val has already reached 0 and the loop has ended.
			msb /= 2
			bit += 1
		Loop While val > 0
	End Sub
	Private Sub ResetBits()
		m_pfnReset( m_iConfig ).Invoke()
	End Sub
	''' <summary>
	''' Four elements hold one decimal digit, 0 to 9, matching msb 8.
	''' </summary>
	Private Sub _resetV()
		m_aSecMinBits = New Boolean() {False, False, False, False}
		m_aSecMajBits = New Boolean() {False, False, False, False}
		m_aMinMinBits = New Boolean() {False, False, False, False}
		m_aMinMajBits = New Boolean() {False, False, False, False}
		m_aHrsMinBits = New Boolean() {False, False, False, False}
		m_aHrsMajBits = New Boolean() {False, False, False, False}
	End Sub
	''' <summary>
	''' Eight elements per unit, but with msb 32 only the first six are ever set.
	''' </summary>
	Private Sub _resetH()
		m_aHrsMajBits = New Boolean() {False, False, False, False, False, False, False, False}
		m_aMinMajBits = New Boolean() {False, False, False, False, False, False, False, False}
		m_aSecMajBits = New Boolean() {False, False, False, False, False, False, False, False}
	End Sub
	''' <summary>
	''' digits has one or two characters: "7" gives maj 0 and min 7, while "45" gives maj 4 and min
	''' 5.
	''' </summary>
	Private Sub ParseDigits( ByRef maj As Integer, ByRef min As Integer, ByVal digits As String )
		If digits.Length > 1 Then
			min = Integer.Parse( digits.Substring( 1, 1 ) )
			maj = Integer.Parse( digits.Substring( 0, 1 ) )
		Else
			min = Integer.Parse( digits )
			maj = 0

		End If
	End Sub
	Private Sub GetComponents( ByRef hrsmaj As Integer, ByRef hrsmin As Integer, ByRef minmaj As Integer, ByRef minmin As Integer, ByRef secmaj As Integer, ByRef secmin As Integer )
		' One reading of the clock, so the digits all come from the same second.
		Dim dtNow As Date = Now

		' The Integer parts of the time are converted to strings when passed to ParseDigits.
		ParseDigits( secmaj, secmin, dtNow.Second )
		ParseDigits( minmaj, minmin, dtNow.Minute )
		ParseDigits( hrsmaj, hrsmin, dtNow.Hour )
	End Sub
End Class
