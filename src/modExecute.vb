' Runs external programs and opens the web browser through Win32 and shell calls. ShellAndWait
' starts a command with CreateProcessA and polls WaitForSingleObject, pumping the Windows Forms
' message queue between polls, until the wait stops timing out. It then closes the handles and can
' append a timing line to a log. The udtShellAndWait structure is passed ByRef and carries both
' the settings and the results, including the process handle that ShellAndWaitTerminate uses.
' GetBrowserExe finds the program associated with an HTML file, which ConnectToWebSite can hand to
' ShellExecute together with a URL.
Option Explicit On

Module modExecute
    ''' <summary>
    ''' ShellAndWait sets cb to this structure's marshalled size before passing it to
    ''' CreateProcessA.
    ''' </summary>
    Public Structure STARTUPINFO
        Dim cb As Int32
        Dim lpReserved As String
        Dim lpDesktop As String
        Dim lpTitle As String
        Dim dwX As Int32
        Dim dwY As Int32
        Dim dwXSize As Int32
        Dim dwYSize As Int32
        Dim dwXCountChars As Int32
        Dim dwYCountChars As Int32
        Dim dwFillAttribute As Int32
        Dim dwFlags As Int32
        Dim wShowWindow As Int16
        Dim cbReserved2 As Int16
        Dim lpReserved2 As Int64
        Dim hStdInput As Int64
        Dim hStdOutput As Int64
        Dim hStdError As Int64
    End Structure

    ''' <summary>
    ''' CreateProcessA fills this in; ShellAndWait closes the thread handle at once and the process
    ''' handle after waiting.
    ''' </summary>
    Public Structure PROCESS_INFORMATION
        Dim hProcess As Int64
        Dim hThread As Int64
        Dim dwProcessID As Int32
        Dim dwThreadID As Int32
    End Structure

    Private Declare Function CreateProcessA Lib "kernel32" _
        (ByVal lpApplicationName As Int64, _
        ByVal lpCommandLine As String, _
        ByVal lpProcessAttributes As Int64, _
        ByVal lpThreadAttributes As Int64, _
        ByVal bInheritHandles As Int64, _
        ByVal dwCreationFlags As Int64, _
        ByVal lpEnvironment As Int64, _
        ByVal lpCurrentDirectory As Int64, _
        ByRef lpStartupInfo As STARTUPINFO, _
        ByRef lpProcessInformation As PROCESS_INFORMATION) As Int64

    Private Declare Function CloseHandle Lib "kernel32" _
        (ByVal hObject As Int64) As Int64

    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" _
    (ByVal hwnd As Int64, _
    ByVal lpOperation As String, _
    ByVal lpFile As String, _
    ByVal lpParameters As String, _
    ByVal lpDirectory As String, _
    ByVal nShowCmd As Int64) As Int64

    Private Declare Function WaitForSingleObject Lib "kernel32" _
    (ByVal hHandle As Int64, _
    ByVal dwmilliseconds As Int64) As Int64

    Public Declare Function FindExecutable Lib "shell32.dll" Alias "FindExecutableA" _
    (ByVal lpFile As String, _
    ByVal lpDirectory As String, _
    ByVal lpResult As String) As Int64

    Public Declare Function TerminateProcess Lib "kernel32" _
    (ByVal hProcess As Int64, _
    ByVal uExitCode As Int64) As Int64

    ''' <summary>
    ''' Used as the log size limit, compared with FileInfo.Length in bytes, when lMaxSize is 0.
    ''' </summary>
    Private Const mclMaxDefault As Int64 = 20480
    ''' <summary>
    ''' Used as the per-poll wait when lMilliseconds is zero or negative.
    ''' </summary>
    Private Const mclMillisecondsDefault As Int64 = 1000
    Private Const NORMAL_PRIORITY_CLASS As Int64 = &H20
    Private Const INFINITE As Int64 = -1
    ''' <summary>
    ''' The wait loop continues only while WaitForSingleObject returns this value.
    ''' </summary>
    Private Const WAIT_TIMEOUT As Int64 = &H102


    ''' <summary>
    ''' Holds the inputs (command, wait interval, log options) and the outputs (times, handles,
    ''' termination state) for one launched process.
    ''' </summary>
    Public Structure udtShellAndWait
        Public sCommand As String

        Public bShellAndWaitRunning As Boolean
        Public bNoTerminate As Boolean
        Public lMilliseconds As Int64

        Public bLogFile As Boolean
        Public sLogFile As String
        Public lMaxSize As Int64

        'return values
        Public dStart As DateTime 'Start date time
        Public dFinish As DateTime 'End date time
        Public dDiff As TimeSpan 'difference end-start
        Public bTerminated As Boolean 'true if TerminateProcess was successful
        Public dTerminated As DateTime 'date when terminated

        Public tProcess As PROCESS_INFORMATION
        Public tStart As STARTUPINFO
    End Structure

    Function ShellAndWait(ByRef tShellAndWait As udtShellAndWait) As Boolean 'raises trappable errors

        tShellAndWait.dStart = Now
        tShellAndWait.bTerminated = False
        tShellAndWait.dTerminated = Nothing

        Dim lMill As Int64
        lMill = tShellAndWait.lMilliseconds
        ' For example, lMilliseconds = 0 gives lMill = 1000, so messages are pumped about once a
        ' second. lMill is read before the bNoTerminate check, so that check changes only the
        ' stored field, not this call's interval.
        If lMill <= 0 Then lMill = mclMillisecondsDefault

        If tShellAndWait.bNoTerminate Then
            tShellAndWait.lMilliseconds = INFINITE
        End If

        tShellAndWait.bShellAndWaitRunning = True

        'initialize start up info
        tShellAndWait.tStart.cb = Runtime.InteropServices.Marshal.SizeOf(tShellAndWait.tStart)

        Dim lRet As Int64

        'launch the process test loop while waiting
        lRet = CreateProcessA(0&, tShellAndWait.sCommand, 0&, 0&, 1&, _
                                                    NORMAL_PRIORITY_CLASS, 0&, 0&, tShellAndWait.tStart, tShellAndWait.tProcess)
        ' Only the process handle is needed for waiting, so the thread handle is released
        ' immediately.
        CloseHandle(tShellAndWait.tProcess.hThread)

        'will timeout at _shellandwait tShellAndWait.lMilliseconds
        Do
            ' Any result other than WAIT_TIMEOUT, whether the process exited or the wait failed,
            ' leaves the loop.
            lRet = WaitForSingleObject(tShellAndWait.tProcess.hProcess, lMill)
            If lRet <> WAIT_TIMEOUT Then Exit Do
            ' This keeps the UI responsive. It also lets an event handler run during the wait, for
            ' example one that calls ShellAndWaitTerminate.
            System.Windows.Forms.Application.DoEvents()
        Loop

        lRet = CloseHandle(tShellAndWait.tProcess.hProcess)

        ' A nonzero CloseHandle result becomes True; this is the function's only assignment of its
        ' return value.
        ShellAndWait = CBool(lRet)

        tShellAndWait.bShellAndWaitRunning = False

        ' From here on, any error in timing or logging ends the function silently, and the return
        ' value already set is kept.
        On Error GoTo PROC_EXIT 'just exit don't raise error
        tShellAndWait.dFinish = Now
        tShellAndWait.dDiff = tShellAndWait.dFinish - tShellAndWait.dStart
        If tShellAndWait.bLogFile Then
            KillLogFileIfTooBig(tShellAndWait)
            Dim txtstr As System.IO.StreamWriter
            txtstr = My.Computer.FileSystem.OpenTextFileWriter(tShellAndWait.sLogFile, True)
            ' The first argument to each String.Format is the value's ToString text, so the line
            ' holds start, finish, elapsed time and command.
            txtstr.WriteLine(String.Format(tShellAndWait.dStart.ToString, "general date") & _
                ", " & _
                String.Format(tShellAndWait.dFinish.ToString, "general date") & _
                ", " & _
                String.Format(tShellAndWait.dDiff.ToString, "Hh.Nn.Ss") & _
                " " & _
                tShellAndWait.sCommand
                    )
            txtstr.Close()
        End If

PROC_EXIT:

    End Function

    ''' <summary>
    ''' Uses the process handle saved by ShellAndWait. It returns True only when TerminateProcess
    ''' succeeds, and only then closes the handle and records the time.
    ''' </summary>
    Public Function ShellAndWaitTerminate(ByRef tShellAndWait As udtShellAndWait) As Boolean 'raises trappable errors
        'call from the main thread to terminate the started tShellAndWait.sCommand
        Dim lRet As Int64
        ' The string "0" is converted to the Int64 exit code 0.
        lRet = TerminateProcess(tShellAndWait.tProcess.hProcess, "0")
        If lRet Then
            lRet = CloseHandle(tShellAndWait.tProcess.hProcess)
            tShellAndWait.bTerminated = True
            tShellAndWait.dTerminated = Now
            ShellAndWaitTerminate = True
        End If

        On Error GoTo PROC_EXIT

        If tShellAndWait.bLogFile Then
            KillLogFileIfTooBig(tShellAndWait)
            Dim txtstr As System.IO.StreamWriter

            txtstr = My.Computer.FileSystem.OpenTextFileWriter(tShellAndWait.sLogFile, True)
            txtstr.WriteLine( _
                String.Format(Now, "general date") & _
                 String.Format(tShellAndWait.dTerminated, "general date") & _
                ", Forced Termination")
            txtstr.Close()
        End If

PROC_EXIT:

    End Function

    ''' <summary>
    ''' Receives a copy of the structure and returns True only when it deletes the log file.
    ''' </summary>
    Private Function KillLogFileIfTooBig(ByVal tShellAndWait As udtShellAndWait) As Boolean 'raises trappable errors

        If tShellAndWait.bLogFile Then
            Dim lMaxSize As Int64

            ' For example, with lMaxSize 0 a 25000-byte log is deleted, while one of exactly 20480
            ' bytes is kept because the test is strictly greater.
            If tShellAndWait.lMaxSize = 0 Then
                lMaxSize = mclMaxDefault
            Else
                lMaxSize = tShellAndWait.lMaxSize
            End If

            Dim ifoFile As System.IO.FileInfo

            ' If the log does not exist, FileInfo.Length throws, control jumps to PROC_EXIT, and
            ' the function returns False.
            On Error GoTo PROC_EXIT

            ifoFile = New System.IO.FileInfo(tShellAndWait.sLogFile)

            If ifoFile.Length > lMaxSize Then
                Kill(tShellAndWait.sLogFile)
                KillLogFileIfTooBig = True
            End If
        End If
PROC_EXIT:
    End Function

    Public Function ConnectToWebSite(ByVal frm As System.Windows.Forms.Form, ByVal sBrowserExec As String, ByVal sURL As String) As Boolean

        Dim sProperty As String
        Dim lRet As Int64

        sProperty = ""

        ConnectToWebSite = False

        lRet = ShellExecute(frm.Handle, "open", sBrowserExec, sURL, sProperty, 1)
        ' ShellExecute returns a value above 32 on success; NORMAL_PRIORITY_CLASS (&H20, 32)
        ' serves here as that threshold.
        If lRet > NORMAL_PRIORITY_CLASS Then
            ConnectToWebSite = True
        End If

    End Function

    Public Function GetBrowserExe() As String
        Dim sTempBuffer As String
        Dim lRet As Int64
        Dim sTempSpec As String
        Dim sPath As String

        sPath = ""
        ' The buffer ends up as 255 spaces, which FindExecutable writes the program path into.
        sTempBuffer = New String(Chr(0), 255)
        sTempBuffer = Space(255)
        ' The file is created, or overwritten, in the application's startup folder so that
        ' FindExecutable has a real .HTM file to look up.
        sTempSpec = System.Windows.Forms.Application.StartupPath & "\temphtm.HTM"
        Dim txtstr As System.IO.StreamWriter
        txtstr = My.Computer.FileSystem.OpenTextFileWriter(sTempSpec, False)
        txtstr.Write("<HTML> <\HTML>")
        txtstr.Close()

        lRet = FindExecutable(sTempSpec, sPath, sTempBuffer)
        ' FindExecutable also returns a value above 32 on success; otherwise an empty string is
        ' returned.
        If lRet <= NORMAL_PRIORITY_CLASS Or String.IsNullOrEmpty(sTempBuffer) Then
            GetBrowserExe = ""
        Else
            ' Trim removes the space padding left in the buffer.
            GetBrowserExe = Trim(sTempBuffer)
        End If

        ' The temporary file is deleted after the lookup on both the success and the failure path.
        Kill(sTempSpec)
    End Function

End Module
