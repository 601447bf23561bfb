' Plays single MIDI notes through the Windows winmm API, either on a background thread or blocking
' the caller, and keeps a lookup table of the 128 General MIDI instrument names. The constructor
' opens the output device once, and the handle it gets is shared by every later call. Play,
' PlaySync and Stop work together through the shared note fields and the m_ThreadStop and
' m_IsRunning flags: a play call stores the note settings, MidiPlay sounds the note until its
' length runs out or the stop flag is raised, and Stop waits until MidiPlay clears the running
' flag.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Diagnostics

Public Class MidiBeep

	Private Declare Auto Function midiOutOpen Lib "winmm.dll" (ByRef hMidiOut As IntPtr, uDeviceID As Integer, dwCallback As Integer, dwInstance As Integer, dwFlags As Integer) As Integer
	Private Declare Auto Function midiOutClose Lib "winmm.dll" (ByVal hMidiOut As IntPtr) As Boolean
	Private Declare Auto Function midiOutShortMsg Lib "winmm.dll" (hMidiOut As IntPtr, dwMsg As UInt32) As Integer

	''' <summary>
	''' Output handle filled in by midiOutOpen and reused by every later short message and by Close.
	''' </summary>
	Private m_hMidiDevice As IntPtr
	Private m_Thread As System.Threading.Thread
	''' <summary>
	''' Raised by Stop and polled by MidiPlay's timing loop to end a note early; each play call
	''' lowers it before starting.
	''' </summary>
	Private m_ThreadStop As Boolean = False
	''' <summary>
	''' Set True while MidiPlay is sounding a note; Stop waits until it turns False again.
	''' </summary>
	Private m_IsRunning As Boolean = False
	Private m_IsOpen As Boolean = False

	Private m_Channel As Byte			' Channel number (0 to 15)
	Private m_Scale As Byte				' Scale (0 to 127)
	Private m_Velocity As Byte			' Velocity (0 to 127)
	Private m_Length As Integer			' Playing sound Length (unit:ms)

	''' <summary>
	''' The array is declared with upper bound 128, so it holds 129 entries, and SetSoundName fills
	''' indices 0 to 127.
	''' </summary>
	Private m_SoundName(128) As String
	Private m_SoundIdx As Integer

	Public Property IsOpen() As Boolean
		Get
			Return m_IsOpen
		End Get
		Set(ByVal value As Boolean)
			m_IsOpen = value
		End Set
	End Property

	Public Property IsRunning() As Boolean
		Get
			Return m_IsRunning
		End Get
		Set(ByVal value As Boolean)
			m_IsRunning = value
		End Set
	End Property

	Public Sub New()
		' The result of Open is ignored, so a failed open leaves IsOpen False and the handle
		' unset.
		Open()

		m_SoundIdx = 0
		SetSoundName()
	End Sub

	' Open beep
	Public Function Open() As Boolean
		' check already open
		If (IsOpen = True) Then
			Return True
		End If
		' open midi device
		Dim ret As Integer
		' Device ID -1 asks winmm for its MIDI mapper; a nonzero return is an error code, so the
		' method returns False and IsOpen stays False.
		ret = midiOutOpen(m_hMidiDevice, -1, 0, 0, 0)
		If (ret <> 0) Then
			Return False
		End If

		' change default sound
		midiOutShortMsg(m_hMidiDevice, &HCC0)

		IsOpen = True

		Return True
	End Function

	' Close beep
	Public Function Close() As Boolean
		IsOpen = False

		' close midi device
		Return midiOutClose(m_hMidiDevice)
	End Function

	' Change beep sound
	Public Function ChangeSound(ByVal nSound As Integer) As Boolean
		Dim msg As UInteger
		' The program number goes into the second byte and the program-change status into the low
		' byte. For example, nSound 5 gives &H500 + &HC0 = &H5C0. A negative nSound makes
		' Convert.ToUInt32 throw OverflowException, and the program change always targets channel
		' 0.
		msg = Convert.ToUInt32(nSound << 8)
		msg += &HC0UI
		midiOutShortMsg(m_hMidiDevice, msg)

		m_SoundIdx = nSound

		Return True
	End Function

	Public Function GetSoundIndex() As Integer
		Return m_SoundIdx
	End Function

	' Sound play(thread run type)
	Public Function Play(ByVal Scale As Byte, ByVal Length As Integer, Optional ByVal Channel As Byte = 0, Optional ByVal Velocity As Byte = 127) As Boolean
		' sound is playing, stop sound
		If (IsRunning = True) Then
			' Ends any note already sounding so the shared note fields are not overwritten while a
			' thread is still reading them.
			[Stop]()
		End If

		m_ThreadStop = False
		m_Scale = Scale
		m_Length = Length
		m_Channel = Channel
		m_Velocity = Velocity

		Try
			' start thread
			m_Thread = New Threading.Thread(Sub() MidiPlay())
			' Set before Start so that a Stop call made straight after Play sees a note in
			' progress and waits for it.
			IsRunning = True
			m_Thread.Start()

			Return True
		Catch ex As Exception
			Console.WriteLine(DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss.fff") & vbTab & ex.ToString)
			IsRunning = False
			Return False
		End Try
	End Function

	' Sound play(standby sync type)
	Public Function PlaySync(ByVal Scale As Byte, ByVal Length As Integer, Optional ByVal Channel As Byte = 0, Optional ByVal Velocity As Byte = 64) As Boolean
		' sound is playing, stop sound
		If (IsRunning = True) Then
			[Stop]()
		End If

		m_ThreadStop = False
		m_Scale = Scale
		m_Length = Length
		m_Channel = Channel
		m_Velocity = Velocity

		Try
			' Runs on the caller's thread, so the call blocks for about Length milliseconds unless
			' Stop is called from another thread. The default velocity here is 64, while Play
			' defaults to 127.
			Return MidiPlay()
		Catch ex As Exception
			Console.WriteLine(DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss.fff") & vbTab & ex.ToString)
			Return False
		End Try
	End Function

	' Sound stop(thread run type)
	Public Sub [Stop]()
		m_ThreadStop = True

		' wait for Thread stop
		Do While Volatile.Read(m_IsRunning) = True
			Thread.Sleep(1)
		Loop
	End Sub

	Public Function GetSoundName(ByVal Index As Integer) As String
		Dim strName As String = ""

		' Any index from 0 to 128 passes this check; index 128 was never assigned and so returns
		' Nothing.
		If Index >= m_SoundName.Length Or Index < 0 Then
			strName = "#ERROR# Index over limit"
		Else
			strName = m_SoundName(Index)
		End If

		Return strName
	End Function

	Private Function MidiPlay() As Boolean
		Dim ret As Integer
		Dim msg As Byte()

		IsRunning = True
		Try
			' note on
			msg = {CType(&H90 Or m_Channel, Byte), m_Scale, m_Velocity, 0}
			ret = midiOutShortMsg(m_hMidiDevice, BitConverter.ToUInt32(msg, 0))

			Dim mWatchPlay = Stopwatch.StartNew
			' Busy-waits on a stopwatch rather than sleeping, checking the stop flag on each pass
			' so Stop takes effect without delay.
			Do Until mWatchPlay.ElapsedMilliseconds >= m_Length
				' break sound(Force terminated)
				If (m_ThreadStop = True) Then
					Exit Do
				End If
			Loop

			' note off
			msg = {CType(&H80 Or m_Channel, Byte), m_Scale, 0, 0}
			ret = midiOutShortMsg(m_hMidiDevice, BitConverter.ToUInt32(msg, 0))

			Return True
		Catch ex As Exception
			Console.WriteLine(DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss.fff") & vbTab & ex.ToString)
			Return False
		Finally
			' Clearing the flag here, even after an exception, is what lets a waiting Stop return.
			IsRunning = False
		End Try
	End Function

	' Setting sound values
	Private Sub SetSoundName()
		' Each index is the General MIDI program number that ChangeSound sends, so
		' GetSoundName(GetSoundIndex()) names the current instrument once ChangeSound has been
		' called.
		m_SoundName(&H0) = "Acoustic Grand Piano"
		m_SoundName(&H1) = "Bright Acoustic Piano"
		m_SoundName(&H2) = "Electric Grand Piano"
		m_SoundName(&H3) = "Honkey-tonk Piano"
		m_SoundName(&H4) = "Electric Piano1"
		m_SoundName(&H5) = "Electric Piano2"
		m_SoundName(&H6) = "Harpsichord"
		m_SoundName(&H7) = "Clavi"
		m_SoundName(&H8) = "Celesta"
		m_SoundName(&H9) = "Glockenspiel"
		m_SoundName(&HA) = "Music Box"
		m_SoundName(&HB) = "Vibraphone"
		m_SoundName(&HC) = "Marinmba"
		m_SoundName(&HD) = "Xylophone"
		m_SoundName(&HE) = "Tubular Bells"
		m_SoundName(&HF) = "Dulcimer"
		m_SoundName(&H10) = "Drawbar Organ"
		m_SoundName(&H11) = "Percussive Organ"
		m_SoundName(&H12) = "Rock Organ"
		m_SoundName(&H13) = "Church Organ"
		m_SoundName(&H14) = "Reed Organ"
		m_SoundName(&H15) = "Accordion"
		m_SoundName(&H16) = "Harmonica"
		m_SoundName(&H17) = "Tango Accordion"
		m_SoundName(&H18) = "Acoustic Guitar(nylon)"
		m_SoundName(&H19) = "Acoustic Guitar(steel)"
		m_SoundName(&H1A) = "Electric Guitar(jazz)"
		m_SoundName(&H1B) = "Electric Guitar(clean)"
		m_SoundName(&H1C) = "Electric Guitar(muted)"
		m_SoundName(&H1D) = "Overdriven Guitar"
		m_SoundName(&H1E) = "Distortion Guitar"
		m_SoundName(&H1F) = "Guitar harmonics"
		m_SoundName(&H20) = "Acoustic Bass"
		m_SoundName(&H21) = "Electric Bass(finger)"
		m_SoundName(&H22) = "Electric Bass(pick)"
		m_SoundName(&H23) = "Fretless Bass"
		m_SoundName(&H24) = "Slap Bass1"
		m_SoundName(&H25) = "Slap Bass2"
		m_SoundName(&H26) = "Synth Bass1"
		m_SoundName(&H27) = "Synth Bass2"
		m_SoundName(&H28) = "Violin"
		m_SoundName(&H29) = "Viola"
		m_SoundName(&H2A) = "Cello"
		m_SoundName(&H2B) = "Contrabass"
		m_SoundName(&H2C) = "Tremolo Strings"
		m_SoundName(&H2D) = "Pizzicato Strings"
		m_SoundName(&H2E) = "Orchestral Harp"
		m_SoundName(&H2F) = "Timpani"
		m_SoundName(&H30) = "String Emsemble1"
		m_SoundName(&H31) = "String Emsemble2"
		m_SoundName(&H32) = "Synth String1"
		m_SoundName(&H33) = "Synth String2"
		m_SoundName(&H34) = "Choir Aahs"
		m_SoundName(&H35) = "Voice Oohs"
		m_SoundName(&H36) = "Synth Vox"
		m_SoundName(&H37) = "Orchestra Hit"
		m_SoundName(&H38) = "Trumpet"
		m_SoundName(&H39) = "Trombone"
		m_SoundName(&H3A) = "Tuba"
		m_SoundName(&H3B) = "Muted Trumpet"
		m_SoundName(&H3C) = "French Horn"
		m_SoundName(&H3D) = "Brass Section"
		m_SoundName(&H3E) = "Synth Brass1"
		m_SoundName(&H3F) = "Synth Brass2"
		m_SoundName(&H40) = "Soprano Sax"
		m_SoundName(&H41) = "Alto Sax"
		m_SoundName(&H42) = "Tenor Sax"
		m_SoundName(&H43) = "Baritone Sax"
		m_SoundName(&H44) = "Oboe"
		m_SoundName(&H45) = "English Horn"
		m_SoundName(&H46) = "Bossoon"
		m_SoundName(&H47) = "Clarinet"
		m_SoundName(&H48) = "Piccolo"
		m_SoundName(&H49) = "Flute"
		m_SoundName(&H4A) = "Recorder"
		m_SoundName(&H4B) = "Pan Flute"
		m_SoundName(&H4C) = "Blown Bottle"
		m_SoundName(&H4D) = "Shakuhachi"
		m_SoundName(&H4E) = "Whistle"
		m_SoundName(&H4F) = "Ocarina"
		m_SoundName(&H50) = "Lead1(square)"
		m_SoundName(&H51) = "Lead2(sawtooth"
		m_SoundName(&H52) = "Lead3(calliope)"
		m_SoundName(&H53) = "Lead4(chiff)"
		m_SoundName(&H54) = "Lead5(charang)"
		m_SoundName(&H55) = "Lead6(voice)"
		m_SoundName(&H56) = "Lead7(fifths)"
		m_SoundName(&H57) = "Lead8(bass + lead)"
		m_SoundName(&H58) = "Pad1(new age)"
		m_SoundName(&H59) = "Pad2(warm)"
		m_SoundName(&H5A) = "Pad3(polysynth)"
		m_SoundName(&H5B) = "Pad4(choir)"
		m_SoundName(&H5C) = "Pad5(bowed)"
		m_SoundName(&H5D) = "Pad6(metallic)"
		m_SoundName(&H5E) = "Pad7(halo)"
		m_SoundName(&H5F) = "Pad8(sweep)"
		m_SoundName(&H60) = "Fx1(rain)"
		m_SoundName(&H61) = "Fx2(soundtrack)"
		m_SoundName(&H62) = "Fx3(crystal)"
		m_SoundName(&H63) = "Fx4(atmosphere)"
		m_SoundName(&H64) = "Fx5(brightness)"
		m_SoundName(&H65) = "Fx6(goblins)"
		m_SoundName(&H66) = "Fx7(echoes)"
		m_SoundName(&H67) = "Fx8(sci-fi)"
		m_SoundName(&H68) = "Sitar"
		m_SoundName(&H69) = "Banjo"
		m_SoundName(&H6A) = "Shamisen"
		m_SoundName(&H6B) = "Koto"
		m_SoundName(&H6C) = "Kalimba"
		m_SoundName(&H6D) = "Bag pipe"
		m_SoundName(&H6E) = "Fiddle"
		m_SoundName(&H6F) = "Shanai"
		m_SoundName(&H70) = "Tinkle Bell"
		m_SoundName(&H71) = "Agogo"
		m_SoundName(&H72) = "Steel Drums"
		m_SoundName(&H73) = "Woodblock"
		m_SoundName(&H74) = "Taiko"
		m_SoundName(&H75) = "Melodic Tom"
		m_SoundName(&H76) = "Synth Drum"
		m_SoundName(&H77) = "Reverse Cymbal"
		m_SoundName(&H78) = "Guitar Fret Noise"
		m_SoundName(&H79) = "Breath Noise"
		m_SoundName(&H7A) = "Seashore"
		m_SoundName(&H7B) = "Bird Tweet"
		m_SoundName(&H7C) = "Telephone Ring"
		m_SoundName(&H7D) = "Helicopter"
		m_SoundName(&H7E) = "Applause"
		m_SoundName(&H7F) = "Gunshot"
	End Sub

End Class
