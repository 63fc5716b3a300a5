''' <summary>
''' Records mono 8-bit PCM audio at 8000 samples per second from wave-in device DEVICEID, looks up a
''' mixer control by line and control type, and computes a radix-2 FFT. The recording side keeps its
''' state in module fields shared by StartInput, the driver callback waveInProc and StopInput:
''' hWaveIn, hmem, inhdr, hdrPin and fRecording. StartInput sets the format, allocates buffers,
''' opens the device, pins and prepares the headers, queues them, sets fRecording and starts;
''' waveInProc then requeues each filled buffer while fRecording is True. StopInput clears
''' fRecording first so the callback stops requeuing, then resets, unprepares, frees and closes.
''' FourierTransform relies on NumberOfBitsNeeded and ReverseBits to order its input before the
''' butterfly passes.
''' </summary>
Module modAudio
    ''' <summary>
    ''' Passed as the dwFlags of waveInOpen so the device reports through the waveInCallback
    ''' delegate instead of a window or event.
    ''' </summary>
    Public Const CALLBACK_FUNCTION As Integer = &H30000
    ''' <summary>
    ''' The only message waveInProc reacts to; any other message reaching the callback is ignored.
    ''' </summary>
    Public Const MM_WIM_DATA As Integer = &H3C0
    Public Const WHDR_DONE As Integer = &H1
    Public Const GMEM_FIXED As Integer = 0
    ''' <summary>
    ''' Sets the twiddle angle in FourierTransform: +2*Pi for the forward pass and -2*Pi for the
    ''' inverse.
    ''' </summary>
    Public Const Pi As Double = 3.14159265358979
    ''' <summary>
    ''' One header per recording buffer, passed by reference to prepare, add and unprepare and
    ''' handed back to waveInProc; Len(hdr) is sent as its size each time.
    ''' </summary>
    Public Structure WAVEHDR
        Public lpData As Int64               ' pointer to locked data buffer
        Public dwBufferLength As Int32       ' length of data buffer
        Public dwBytesRecorded As Int32      ' used for input only
        Public dwUser As Int64               ' for client's use
        Public dwFlags As Int32              ' assorted flags (see defines)
        Public dwLoops As Int32              ' loop control counter
        Public lpNext As Int64               ' reserved for driver
        Public Reserved As Int64             ' reserved for driver
    End Structure

    Public Structure WAVEINCAPS
        Public wMid As Integer                 ' manufacturer ID
        Public wPid As Integer                 ' product ID
        Public vDriverVersion As Int64        ' version of the driver
        Public Shared szPname As String = New String(Chr(0), MAXPNAMELEN) ' product name (NULL terminated string)
        Public dwFormats As Int64             ' formats supported
        Public wChannels As Integer            ' number of sources supported
    End Structure

    ''' <summary>
    ''' Filled in StartInput just before waveInOpen, which receives it by reference.
    ''' </summary>
    Public Structure WAVEFORMAT
        Public wFormatTag As Int16
        Public nChannels As Int16
        Public nSamplesPerSec As Int32
        Public nAvgBytesPerSec As Int32
        Public nBlockAlign As Int16
        Public wBitsPerSample As Int16
        Public cbSize As Int16
    End Structure
#Region "Waveform Player"

    ' Functions used by waveform player
    Public Delegate Sub WaveInProcCallback(ByVal hwi As Int64, ByVal uMsg As Int64, ByVal dwInstance As Int64, ByRef hdr As WAVEHDR, ByVal dwParam2 As Int64)
    Public Declare Function waveInOpen Lib "winmm.dll" (ByRef lphWaveIn As Int64, ByVal uDeviceID As Int64, ByRef lpFormat As WAVEFORMAT, ByVal dwCallback As WaveInProcCallback, ByVal dwInstance As Int64, ByVal dwFlags As Int64) As Int64
    Public Declare Function waveInPrepareHeader Lib "winmm.dll" (ByVal hWaveIn As Int64, ByRef lpWaveInHdr As WAVEHDR, ByVal uSize As Int64) As Int64
    Public Declare Function waveInReset Lib "winmm.dll" (ByVal hWaveIn As Int64) As Int64
    Public Declare Function waveInStart Lib "winmm.dll" (ByVal hWaveIn As Int64) As Int64
    Public Declare Function waveInStop Lib "winmm.dll" (ByVal hWaveIn As Int64) As Int64
    Public Declare Function waveInUnprepareHeader Lib "winmm.dll" (ByVal hWaveIn As Int64, ByRef lpWaveInHdr As WAVEHDR, ByVal uSize As Int64) As Int64
    Public Declare Function waveInClose Lib "winmm.dll" (ByVal hWaveIn As Int64) As Int64
    Public Declare Function waveInGetDevCaps Lib "winmm.dll" Alias "waveInGetDevCapsA" (ByVal uDeviceID As Int64, ByVal lpCaps As WAVEINCAPS, ByVal uSize As Int64) As Int64
    Public Declare Function waveInGetNumDevs Lib "winmm.dll" () As Int64
    Public Declare Function waveInGetErrorText Lib "winmm.dll" Alias "waveInGetErrorTextA" (ByVal err As Int64, ByVal lpText As String, ByVal uSize As Int64) As Int64
    Public Declare Function waveInAddBuffer Lib "winmm.dll" (ByVal hWaveIn As Int64, ByRef lpWaveInHdr As WAVEHDR, ByVal uSize As Int64) As Int64

    Public Declare Function CopyMemory Lib "kernel32.dll" Alias "RtlMoveMemory" (ByVal dest As Object, ByVal src As Object, ByVal length As Int64) As Int64

    ''' <summary>
    ''' Shared buffer of 200 null characters that waveInGetErrorText writes into; Len(msg) tells the
    ''' call how much room it has.
    ''' </summary>
    Public msg As String = New String(Chr(0), 200)
    Public i As Integer
    Public j As Integer
    ''' <summary>
    ''' Holds the latest wave-in result, and waveInProc writes it too, so a value read after
    ''' StartInput may come from the callback.
    ''' </summary>
    Public rc As Int64
    Public hWaveIn As Int64
    ''' <summary>
    ''' Memory handles for the recording buffers; StartInput allocates and StopInput frees entries 0
    ''' to NUM_BUFFERS - 1.
    ''' </summary>
    Public hmem(2) As Int64
    ''' <summary>
    ''' Headers matching hmem by index; hdrPin pins this whole array while the device holds it.
    ''' </summary>
    Public inhdr(2) As WAVEHDR
    ' The driver keeps pointers to the queued headers, so they stay pinned while recording, and
    ' the callback delegate is kept here so it lives as long as the device calls it.
    Private hdrPin As Runtime.InteropServices.GCHandle
    Private waveInCallback As WaveInProcCallback = AddressOf waveInProc

    ' buffers for recording waveform data
    Public Const NUM_BUFFERS As Integer = 2
    Public format As WAVEFORMAT
    ''' <summary>
    ''' At 8000 bytes per second, 8192 bytes hold 1.024 s of audio, so two queued buffers cover
    ''' about 2 s before sampling is lost.
    ''' </summary>
    Public Const BUFFER_SIZE As Integer = 8192

    Public Const DEVICEID As Integer = 0 ' -1 for default device on system
    ''' <summary>
    ''' Read by StartInput to skip a second start and by waveInProc to decide whether to requeue;
    ''' StopInput clears it before resetting the device.
    ''' </summary>
    Public fRecording As Boolean

    ' Audio level
    Public Declare Function mixerClose Lib "winmm.dll" (ByVal hmx As Int64) As Int64
    Public Declare Function mixerGetControlDetails Lib "winmm.dll" Alias "mixerGetControlDetailsA" (ByVal hmxobj As Int64, ByVal pmxcd As MIXERCONTROLDETAILS, ByVal fdwDetails As Int64) As Int64
    Public Declare Function mixerGetDevCaps Lib "winmm.dll" Alias "mixerGetDevCapsA" (ByVal uMxId As Int64, ByVal pmxcaps As MIXERCAPS, ByVal cbmxcaps As Int64) As Int64
    Public Declare Function mixerGetID Lib "winmm.dll" (ByVal hmxobj As Int64, ByVal pumxID As Int64, ByVal fdwId As Int64) As Int64
    Public Declare Function mixerGetLineInfo Lib "winmm.dll" Alias "mixerGetLineInfoA" (ByVal hmxobj As Int64, ByRef pmxl As MIXERLINE, ByVal fdwInfo As Int64) As Int64
    Public Declare Function mixerGetLineControls Lib "winmm.dll" Alias "mixerGetLineControlsA" (ByVal hmxobj As Int64, ByVal pmxlc As MIXERLINECONTROLS, ByVal fdwControls As Int64) As Int64
    Public Declare Function mixerGetNumDevs Lib "winmm.dll" () As Int64
    Public Declare Function mixerMessage Lib "winmm.dll" (ByVal hmx As Int64, ByVal uMsg As Int64, ByVal dwParam1 As Int64, ByVal dwParam2 As Int64) As Int64
    Public Declare Function mixerOpen Lib "winmm.dll" (ByVal phmx As Int64, ByVal uMxId As Int64, ByVal dwCallback As Int64, ByVal dwInstance As Int64, ByVal fdwOpen As Int64) As Int64
    Public Declare Function mixerSetControlDetails Lib "winmm.dll" (ByVal hmxobj As Int64, ByVal pmxcd As MIXERCONTROLDETAILS, ByVal fdwDetails As Int64) As Int64

    ''' <summary>
    ''' The success value GetControl compares with each mixer call result.
    ''' </summary>
    Public Const MMSYSERR_NOERROR As Integer = 0      ' no error

    Public Const MAXPNAMELEN As Integer = 32
    Public Const MIXER_LONG_NAME_CHARS As Integer = 64
    Public Const MIXER_SHORT_NAME_CHARS As Integer = 16
    ''' <summary>
    ''' Makes mixerGetLineInfo find the line by the dwComponentType set in the structure, as
    ''' GetControl does.
    ''' </summary>
    Public Const MIXER_GETLINEINFOF_COMPONENTTYPE As Int64 = &H3
    Public Const MIXER_GETCONTROLDETAILSF_VALUE As Int64 = &H0
    ''' <summary>
    ''' Makes mixerGetLineControls return the one control whose type matches dwControl.
    ''' </summary>
    Public Const MIXER_GETLINECONTROLSF_ONEBYTYPE As Int64 = &H2
    Public Const MIXERLINE_COMPONENTTYPE_DST_FIRST As Int64 = 0
    ''' <summary>
    ''' Source types start here, so SRC_MICROPHONE is &amp;H1000 + 3 = &amp;H1003, while destination
    ''' types start at 0, so DST_SPEAKERS is 4.
    ''' </summary>
    Public Const MIXERLINE_COMPONENTTYPE_SRC_FIRST As Int64 = &H1000&
    Public Const MIXERLINE_COMPONENTTYPE_DST_SPEAKERS As Int64 = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 4)
    Public Const MIXERLINE_COMPONENTTYPE_SRC_MICROPHONE As Int64 = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 3)
    Public Const MIXERLINE_COMPONENTTYPE_SRC_LINE As Int64 = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 2)
    Public Const MIXERCONTROL_CT_CLASS_FADER As Integer = &H50000000
    Public Const MIXERCONTROL_CT_UNITS_UNSIGNED As Integer = &H30000
    Public Const MIXERCONTROL_CT_UNITS_SIGNED As Integer = &H20000

    Public Const MIXERCONTROL_CT_CLASS_METER As Integer = &H10000000
    Public Const MIXERCONTROL_CT_SC_METER_POLLED As Int64 = &H0
    ''' <summary>
    ''' Fader is &amp;H50000000 Or &amp;H30000 = &amp;H50030000, so VOLUME below is &amp;H50030001.
    ''' </summary>
    Public Const MIXERCONTROL_CONTROLTYPE_FADER As Integer = (MIXERCONTROL_CT_CLASS_FADER Or MIXERCONTROL_CT_UNITS_UNSIGNED)
    Public Const MIXERCONTROL_CONTROLTYPE_VOLUME As Integer = (MIXERCONTROL_CONTROLTYPE_FADER + 1)
    Public Const MIXERLINE_COMPONENTTYPE_DST_WAVEIN As Int64 = (MIXERLINE_COMPONENTTYPE_DST_FIRST + 7)
    Public Const MIXERLINE_COMPONENTTYPE_SRC_WAVEOUT As Int64 = (MIXERLINE_COMPONENTTYPE_SRC_FIRST + 8)
    ''' <summary>
    ''' Signed meter is &amp;H10000000 Or 0 Or &amp;H20000 = &amp;H10020000, so PEAKMETER below is
    ''' &amp;H10020001.
    ''' </summary>
    Public Const MIXERCONTROL_CONTROLTYPE_SIGNEDMETER As Int64 = (MIXERCONTROL_CT_CLASS_METER Or MIXERCONTROL_CT_SC_METER_POLLED Or MIXERCONTROL_CT_UNITS_SIGNED)
    Public Const MIXERCONTROL_CONTROLTYPE_PEAKMETER As Int64 = (MIXERCONTROL_CONTROLTYPE_SIGNEDMETER + 1)

    Public Structure MIXERCAPS 
        Public wMid As Integer
        Public wPid As Integer
        Public vDriverVersion As Int64
        Public Shared szPname As String = New String(Chr(0), MAXPNAMELEN)
        Public fdwSupport As Int64
        Public cDestinations As Int64
    End Structure

    Public Structure MIXERCONTROLDETAILS
        Public cbStruct As Int64
        Public dwControlID As Int64
        Public cChannels As Int64
        Public item As Int64
        Public cbDetails As Int64
        Public paDetails As Int64
    End Structure

    Public Structure MIXERCONTROLDETAILS_SIGNED
        Public lValue As Int64
    End Structure

    Public Structure MIXERLINECONTROLS
        Public cbStruct As Int64
        Public dwLineID As Int64
        Public dwControl As Int64
        Public cControls As Int64
        Public cbmxctrl As Int64
        Public pamxctrl As Int64
    End Structure

    Public Structure MIXERCONTROL
        Public cbStruct As Int64
        Public dwControlID As Int64
        Public dwControlType As Int64
        Public fdwControl As Int64
        Public cMultipleItems As Int64
        Public Shared szShortName As String = New String(Chr(0), MIXER_SHORT_NAME_CHARS)
        Public Shared szName As String = New String(Chr(0), MIXER_LONG_NAME_CHARS)
        Public lMinimum As Int64
        Public lMaximum As Int64
        Public Reserved() As Int64
    End Structure

    Public Structure MIXERLINE
        Public cbStruct As Int64
        Public dwDestination As Int64
        Public dwSource As Int64
        Public dwLineID As Int64
        Public fdwLine As Int64
        Public dwUser As Int64
        Public dwComponentType As Int64
        Public cChannels As Int64
        Public cConnections As Int64
        Public cControls As Int64
        Public Shared szShortName As String = New String(Chr(0), MIXER_SHORT_NAME_CHARS)
        Public Shared szName As String = New String(Chr(0), MIXER_LONG_NAME_CHARS)
        Public dwType As Int64
        Public dwDeviceID As Int64
        Public wMid As Integer
        Public wPid As Integer
        Public vDriverVersion As Int64
        Public Shared szPname As String = New String(Chr(0), MAXPNAMELEN)
    End Structure

    ''' <summary>
    ''' RtlMoveMemory copying cb bytes from an unmanaged address into a MIXERCONTROL; GetControl
    ''' uses it to read the control the mixer wrote.
    ''' </summary>
    Declare Sub CopyStructFromPtr Lib "kernel32" Alias "RtlMoveMemory" (ByRef [struct] As MIXERCONTROL, ByVal ptr As Int64, ByVal cb As Int64)
    Declare Sub CopyPtrFromStruct Lib "kernel32" Alias "RtlMoveMemory" (ByVal ptr As Int64, ByVal [struct] As Object, ByVal cb As Int64)
    Declare Function GlobalAlloc Lib "kernel32" (ByVal wFlags As Int64, ByVal dwBytes As Int64) As Int64
    Declare Function GlobalLock Lib "kernel32" (ByVal hmem As Int64) As Int64
    Declare Function GlobalFree Lib "kernel32" (ByVal hmem As Int64) As Int64

    ''' <summary>
    ''' Finds the mixer line of the given component type, then asks for its single control of type
    ''' ctrlType in a temporary global buffer. Returns True and fills mxc only when both mixer calls
    ''' succeed; if the line lookup fails, nothing is allocated and mxc is left as passed.
    ''' </summary>
    Public Function GetControl(ByVal hmixer As Int64, ByVal componentType As Int64, ByVal ctrlType As Int64, ByRef mxc As MIXERCONTROL) As Boolean

        Dim hmem As Int64
        Dim mxl As MIXERLINE
        Dim mxlc As MIXERLINECONTROLS

        ' The mixer API reads cbStruct to learn the structure size, so it is set before the call.
        mxl.cbStruct = Len(mxl)
        mxl.dwComponentType = componentType

        Dim res As Int64
        res = mixerGetLineInfo(hmixer, mxl, MIXER_GETLINEINFOF_COMPONENTTYPE)

        If (MMSYSERR_NOERROR = res) Then
            mxlc.cbStruct = Len(mxlc)
            mxlc.dwLineID = mxl.dwLineID
            mxlc.dwControl = ctrlType
            ' One control is requested, matching the ONEBYTYPE lookup, so the buffer needs room
            ' for one MIXERCONTROL only.
            mxlc.cControls = 1
            mxlc.cbmxctrl = Len(mxc)

            ' Allocate a buffer for the control
            hmem = GlobalAlloc(GMEM_FIXED, Len(mxc))
            ' With GMEM_FIXED the lock returns the block's address, which the mixer writes the
            ' control into.
            mxlc.pamxctrl = GlobalLock(hmem)

            mxc.cbStruct = Len(mxc)

            ' Get the control
            res = mixerGetLineControls(hmixer, mxlc, MIXER_GETLINECONTROLSF_ONEBYTYPE)

            If (MMSYSERR_NOERROR = res) Then
                GetControl = True
                ' The copy happens before GlobalFree below, since the buffer's address is no
                ' longer valid once freed.
                CopyStructFromPtr(mxc, mxlc.pamxctrl, Len(mxc))
            Else
                GetControl = False
            End If

            ' Runs on both outcomes of the control lookup, so every GlobalAlloc here is matched by
            ' a free.
            GlobalFree(hmem)

        Else
            GetControl = False
        End If

    End Function

#End Region

    ''' <summary>
    ''' Driver callback for the open wave-in device. On MM_WIM_DATA the header just filled comes
    ''' back by reference; while fRecording is True it is queued again, so the buffers keep cycling.
    ''' After StopInput clears fRecording, returned buffers stay off the queue.
    ''' </summary>
    Public Sub waveInProc(ByVal hwi As Int64, ByVal uMsg As Int64, ByVal dwInstance As Int64, ByRef hdr As WAVEHDR, ByVal dwParam2 As Int64)

        Select Case uMsg
            Case MM_WIM_DATA
                If fRecording = True Then
                    ' Requeues the same header the driver passed in, using the device handle from
                    ' the callback rather than hWaveIn.
                    rc = waveInAddBuffer(hwi, hdr, Len(hdr))
                    ' put this buffer back on the queue
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns True at once if already recording; otherwise returns True only when waveInStart
    ''' succeeds. Errors from waveInOpen or waveInPrepareHeader end setup and return False, while a
    ''' failed waveInAddBuffer is only reported.
    ''' </summary>
    Public Function StartInput() As Boolean

        ' this is the main input loop.  gets data from the sound hardware as quickly as possible.
        ' when it comes in, it gets immediately put back on the queue so more data can fill it.
        ' after filling, waveInProc will handle each block of data.  if more than NUM_BUFFERS worth
        ' of processing time goes by without reenqueuing these buffers, some sampling will be lost.

        If fRecording Then Return True

        ' Specify recording formats
        format.wFormatTag = 1 ' PCM
        format.nChannels = 1
        format.wBitsPerSample = 8
        format.nSamplesPerSec = 8000
        ' One channel of 8 bits gives 1 * 8 / 8 = 1 byte per block, so the average rate is 8000 *
        ' 1 = 8000 bytes per second.
        format.nBlockAlign = format.nChannels * format.wBitsPerSample / 8
        format.nAvgBytesPerSec = format.nSamplesPerSec * format.nBlockAlign
        format.cbSize = 0


        ' allocate, lock, prepare the input buffers
        For i As Integer = 0 To NUM_BUFFERS - 1

            ' Each buffer gets BUFFER_SIZE bytes, and its locked address becomes the header's
            ' lpData.
            hmem(i) = GlobalAlloc(64, BUFFER_SIZE)
            inhdr(i).lpData = GlobalLock(hmem(i))
            inhdr(i).dwBufferLength = BUFFER_SIZE

            ' Flags and loop count are cleared so each header starts unprepared and unqueued.
            inhdr(i).dwFlags = 0
            inhdr(i).dwLoops = 0
        Next i


        ' open waveform audio for input
        rc = waveInOpen(hWaveIn, DEVICEID, format, waveInCallback, 0, CALLBACK_FUNCTION)
        ' On failure the buffers are freed and this returns before any buffer is prepared or
        ' queued. fRecording stays False, so a later call repeats the whole setup.
        If rc <> 0 Then
            ' Error text lands in the shared msg buffer and is shown in a message box before the
            ' buffers are released.
            Call waveInGetErrorText(rc, msg, Len(msg))
            MsgBox(msg)
            For i As Integer = 0 To NUM_BUFFERS - 1
                GlobalFree(hmem(i))
            Next i
            Return False
        End If

        ' Pinned only after a successful open and before any header is prepared, so the addresses
        ' given to the driver do not move; StopInput frees the pin.
        hdrPin = Runtime.InteropServices.GCHandle.Alloc(inhdr, Runtime.InteropServices.GCHandleType.Pinned)

        ' prepare, and enqueue input buffers
        For i As Integer = 0 To NUM_BUFFERS - 1

            ' All headers are prepared before any is queued; a failure runs StopInput, which
            ' unprepares and frees every buffer and closes the device.
            rc = waveInPrepareHeader(hWaveIn, inhdr(i), Len(inhdr(i)))
            ' A failed prepare is reported, and everything set up so far is released.
            If rc <> 0 Then
                Call waveInGetErrorText(rc, msg, Len(msg))
                MsgBox(msg)
                StopInput()
                Return False
            End If

        Next i

        For i As Integer = 0 To NUM_BUFFERS - 1

            ' A queueing failure is shown but setup continues, so recording may start with fewer
            ' buffers in the queue.
            rc = waveInAddBuffer(hWaveIn, inhdr(i), Len(inhdr(i)))
            If rc <> 0 Then
                Call waveInGetErrorText(rc, msg, Len(msg))
                MsgBox(msg)
            End If

        Next i


        ' Set before waveInStart so the first MM_WIM_DATA callbacks already requeue their buffers.
        fRecording = True


        ' start recording
        rc = waveInStart(hWaveIn)
        ' If the device will not start, StopInput undoes the whole setup and the function returns
        ' False.
        If rc <> 0 Then StopInput()
        Return rc = 0
    End Function

    ''' <summary>
    ''' Tears down recording in a fixed order: clear fRecording, reset and stop the device,
    ''' unprepare and free each buffer, release the pin, then close. StartInput also calls it to
    ''' undo a failed prepare or start.
    ''' </summary>
    Public Sub StopInput()

        ' Stop recording

        fRecording = False

        ' Reset hands the queued buffers back through waveInProc; because fRecording is already
        ' False they are not requeued, so unpreparing below finds them no longer queued.
        waveInReset(hWaveIn)
        waveInStop(hWaveIn)

        For i As Integer = 0 To NUM_BUFFERS - 1
            waveInUnprepareHeader(hWaveIn, inhdr(i), Len(inhdr(i)))
            GlobalFree(hmem(i))
        Next i
        ' The check lets StopInput run when no pin is held, as on a second call.
        If hdrPin.IsAllocated Then hdrPin.Free()

        waveInClose(hWaveIn)
    End Sub

    ''' <summary>
    ''' Returns the index of the lowest set bit among bits 0 to 16 (MIXER_SHORT_NAME_CHARS), which
    ''' for a power of two is its base-2 log: 256 gives 8. If none of those bits is set, as for 0,
    ''' the result stays at the Byte default of 0.
    ''' </summary>
    Public Function NumberOfBitsNeeded(ByVal PowerOfTwo As Int64) As Byte

        Dim bits As Object
        Dim i As Integer

        For i = 0 To MIXER_SHORT_NAME_CHARS
            bits = PowerOfTwo And 2 ^ i
            If ((PowerOfTwo And 2 ^ i) <> 0) Then
                NumberOfBitsNeeded = i
                Exit For
            End If
        Next i
    End Function

    ''' <summary>
    ''' Reverses the lowest NumBits bits of Index, shifting them into Rev one at a time. With
    ''' NumBits 3, Index 1 (001) gives 4 (100), and Index 6 (110) gives 3 (011).
    ''' </summary>
    Public Function ReverseBits(ByVal Index As Int64, ByVal NumBits As Byte) As Int64

        Dim i As Integer
        Dim Rev As Int64
        For i = 0 To NumBits - 1
            Rev = (Rev * 2) Or (Index And 1)
            Index = Index \ 2
        Next i
        ReverseBits = Rev

    End Function

    ''' <summary>
    ''' Iterative radix-2 transform: copies the input into bit-reversed order, then makes passes
    ''' with block sizes 2, 4, ... up to NumSamples, combining each pair of half blocks with a
    ''' rotating twiddle factor. The inverse uses the opposite angle and divides the result by
    ''' NumSamples.
    ''' </summary>
    Public Sub FourierTransform(ByVal NumSamples As Int64, ByRef realin() As Double, ByRef ImageIn() As Double, ByRef realout() As Double, ByRef imagout() As Double, Optional ByVal InverseTransform As Boolean = False)

        ' Calculates the Fourier Transform of an Array of TimeData.. if InverseTransform is True then it
        ' calculates the Inverse Transform of an array of FrequencyData

        ' NumSamples must be an Integer Power of 2, eg 64, 128, 256, 512 ...
        ' If InverseTransform = False then InputArray should hold the TimeData that you are transforming
        ' .. and after the sub has finished, OutputArray will hold the array of FrequencyData
        ' If InverseTransform = True then InputArray should hold the FrequencyData that you are inverse
        ' .. transforming, and after the sub has finished, OutputArray will hold the array of TimeData

        Dim NumBits As Byte ' Number of bits needed to store indices
        Dim i As Int64
        Dim j As Int64
        Dim K As Int64
        Dim n As Int64
        Dim BlockSize As Int64
        Dim BlockEnd As Int64
        Dim delta_angle As Double
        Dim delta_ar As Double
        Dim alpha As Double
        Dim tr As Double
        Dim ti As Double
        Dim ar As Double
        Dim ai As Double
        Dim sa As Double
        Dim sb As Double

        If InverseTransform Then
            delta_angle = -2 * Pi
        Else
            delta_angle = 2 * Pi
        End If

        ' ReDim drops anything previously in the output arrays, and the inputs must hold at least
        ' NumSamples entries.
        ReDim realout((NumSamples - 1))
        ReDim imagout((NumSamples - 1))
        ' For 8 samples this is 3, the bit width ReverseBits uses below.
        NumBits = NumberOfBitsNeeded(NumSamples)

        ' Do simultaneous data copy and bit-reversal ordering into output...
        For i = 0 To (NumSamples - 1)
            ' With 8 samples, input 1 lands at output 4 and input 6 at output 3.
            j = ReverseBits(i, NumBits)
            realout(j) = realin(i)
            imagout(j) = ImageIn(i)
        Next i

        ' Do the FFT itself...
        BlockEnd = 1
        BlockSize = 2

        ' BlockEnd is half of BlockSize, so each pass pairs index j with j + BlockEnd inside every
        ' block.
        While (BlockSize <= NumSamples)
            delta_ar = delta_angle / BlockSize
            ' sa becomes 2 sin^2(theta/2), which is 1 - cos(theta), and sb is sin(theta); together
            ' they advance the twiddle without a Sin or Cos call per butterfly. With BlockSize 2,
            ' theta is Pi and only the first twiddle (1, 0) is used.
            sa = Math.Sin(delta_ar * 0.5)
            sa = 2.0 * sa * sa
            sb = Math.Sin(delta_ar)
            i = 0

            While i < NumSamples
                ar = 1.0
                ai = 0.0
                j = i

                For K = 0 To (BlockEnd - 1)
                    n = j + BlockEnd
                    ' Butterfly: t is the twiddle times element n; element n becomes element j
                    ' minus t and element j becomes element j plus t.
                    tr = ar * realout(n) - ai * imagout(n)
                    ti = ai * realout(n) + ar * imagout(n)
                    realout(n) = realout(j) - tr
                    imagout(n) = imagout(j) - ti
                    realout(j) = realout(j) + tr
                    imagout(j) = imagout(j) + ti
                    ' Gives ar*cos(theta) - ai*sin(theta) and ai*cos(theta) + ar*sin(theta),
                    ' rotating the twiddle by theta for the next K.
                    alpha = sa * ar + sb * ai
                    ai = ai - (sa * ai - sb * ar)
                    ar = ar - alpha
                    j += 1
                Next K

                i += BlockSize
            End While

            BlockEnd = BlockSize
            BlockSize *= 2
        End While

        ' Only the inverse is scaled by 1 / NumSamples; the forward result stays unscaled.
        If (InverseTransform) Then
            For n = 0 To (NumSamples - 1)
                realout(n) = realout(n) / NumSamples
                imagout(n) = imagout(n) / NumSamples
            Next n
        End If
    End Sub

End Module
