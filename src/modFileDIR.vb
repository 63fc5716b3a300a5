''' <summary>
''' Wraps file-system and INI-file tasks; the file and INI functions return a ClsError (error flag,
''' exception, return data) instead of throwing. DirectoryExists first checks that Windows can
''' resolve the path to a short name, then reads its attribute bits. ReadINI reads a file as text
''' through GetAllFileData. It cuts the text into sections at each "[" and into settings at each CR
''' LF and "=", building clsINISection objects that hold clsINISetting pairs. GetINIData then
''' searches that list by section and setting name.
''' </summary>
Public Module modFileDIR
    Public Structure FileType
        Public Path As String
        Public Name As String
        Public FileAttribute As FILE_ATTRIBUTE
    End Structure

    ''' <summary>
    ''' Classic Windows path limit; sizes the buffer given to GetShortPathName, so CreateShortPath
    ''' never returns more characters than this.
    ''' </summary>
    Private Const MAX_PATH = 260
    ''' <summary>
    ''' ANSI entry point: returns the number of characters copied into lpszShortPath, not counting
    ''' the terminator, or 0 when the path cannot be resolved.
    ''' </summary>
    Private Declare Function GetShortPathName Lib "kernel32" Alias "GetShortPathNameA" ( _
                            ByVal lpszLongPath As String, _
                            ByVal lpszShortPath As String, _
                            ByVal lBuffer As Integer) As Integer

    ''' <summary>
    ''' Returns the attribute bit mask of a file or folder, or -1 when the path cannot be read.
    ''' </summary>
    Private Declare Function GetFileAttributes Lib "kernel32" Alias "GetFileAttributesA" ( _
                            ByVal lpFileName As String) As Integer

    Private Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Long
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Long
        Dim nFileSizeLow As Long
        Dim dwReserved0 As Long
        Dim dwReserved1 As Long

        Public Shared cFileName As String = New String(ChrW(0), MAX_PATH)
        Public Shared cAlternate As String = New String(ChrW(0), 14)
    End Structure
    ''' <summary>
    ''' Win32 attribute bits; test one by And-ing it with an attribute mask.
    ''' </summary>
    Private Const FILE_ATTRIBUTE_DIRECTORY = &H10
    Private Const FILE_ATTRIBUTE_SYSTEM = &H4
    Private Const FILE_ATTRIBUTE_HIDDEN = &H2
    Private Const FILE_ATTRIBUTE_READONLY = &H1
    Private Const ERROR_NO_MORE_FILES = 18&

    Private Structure FILETIME
        Dim dwLowDateTime As Long
        Dim dwHighDateTime As Long
    End Structure

    ''' <summary>
    ''' Values are Win32 attribute bits, so one mask can carry several; test each with And.
    ''' </summary>
    Public Enum FILE_ATTRIBUTE
        ATTRIBUTE_Alias = &H40
        ATTRIBUTE_Archive = &H20
        ATTRIBUTE_Directory = &H10
        ATTRIBUTE_Hidden = &H2
        ATTRIBUTE_Normal = &H80
        ATTRIBUTE_ReadOnly = &H1
        ATTRIBUTE_System = &H4
        ATTRIBUTE_Temporary = &H100
    End Enum

    ''' <summary>
    ''' True only when the path resolves to a short name and its mask has the directory bit; a
    ''' missing path, a plain file or a failed lookup gives False.
    ''' </summary>
    Public Function DirectoryExists(ByRef pstrPath As String) As Boolean
        Dim lngAttributes As FILE_ATTRIBUTE
        Dim strShortPath As String
        Dim bolExists As Boolean

        bolExists = False

        strShortPath = CreateShortPath(pstrPath)

        If strShortPath <> "" Then
            lngAttributes = GetFileAttributes(pstrPath)

            ' -1 has every bit set, so without this check a failed lookup would pass the directory
            ' test.
            If lngAttributes <> -1 Then
                If (lngAttributes And FILE_ATTRIBUTE.ATTRIBUTE_Directory) Then
                    bolExists = True
                End If
            End If

        End If

        DirectoryExists = bolExists
    End Function

    ''' <summary>
    ''' Fills a MAX_PATH buffer with null characters and keeps only as many characters as the call
    ''' reports; a return of 12 keeps the first 12. Failure gives an empty string.
    ''' </summary>
    Private Function CreateShortPath(ByRef pstrFullPath As String) As String
        Dim lngRet As Integer
        Dim strShortPath As String
        strShortPath = New String(ChrW(0), MAX_PATH)
        lngRet = GetShortPathName(pstrFullPath, strShortPath, MAX_PATH)
        If lngRet < 1 Then
            CreateShortPath = ""
        Else
            CreateShortPath = Mid(strShortPath, 1, lngRet)
        End If
    End Function

    ''' <summary>
    ''' Reads through a text stream, so ReturnData is the decoded string from ReadToEnd; any
    ''' exception comes back with empty data.
    ''' </summary>
    Public Function GetAllBinaryData(ByVal pstrFilename As String) As ClsError
        Dim objStreamReader As System.IO.StreamReader

        Try
            objStreamReader = New System.IO.StreamReader(pstrFilename)
            GetAllBinaryData = New ClsError(False, Nothing, objStreamReader.ReadToEnd())
            objStreamReader.Close()
            objStreamReader = Nothing
        Catch ex As Exception
            GetAllBinaryData = New ClsError(True, ex, "")
        End Try
    End Function

    ''' <summary>
    ''' Returns a Byte array by default, or a String when pbolAsByteArray is False, so callers must
    ''' cast ReturnData to match.
    ''' </summary>
    Public Function GetAllFileData(ByVal pstrFilename As String, Optional ByVal pbolAsByteArray As Boolean = True) As ClsError
        Try
            If pbolAsByteArray = True Then
                GetAllFileData = New ClsError(False, Nothing, My.Computer.FileSystem.ReadAllBytes(pstrFilename))
            Else
                GetAllFileData = New ClsError(False, Nothing, My.Computer.FileSystem.ReadAllText(pstrFilename))
            End If
        Catch ex As Exception
            GetAllFileData = New ClsError(True, ex, "")
        End Try

    End Function

    ''' <summary>
    ''' Cuts at the last dot, dropping it and everything after: "a.b.txt" gives "a.b", ".txt" gives
    ''' "", and text with no dot comes back unchanged.
    ''' </summary>
    Public Function StripExtension(ByVal pstrPath As String) As String
        Dim lngCurrentChar As Integer
        Dim strReturn As String

        strReturn = pstrPath
        lngCurrentChar = Len(pstrPath)

        While lngCurrentChar >= 1

            If Mid(pstrPath, lngCurrentChar, 1) = "." Then
                strReturn = Left(pstrPath, lngCurrentChar - 1)
                Exit While
            End If

            lngCurrentChar = lngCurrentChar - 1
        End While

        Return strReturn
    End Function

    ''' <summary>
    ''' Keeps everything up to and including the last backslash: "C:\a\b.txt" has backslashes at 3
    ''' and 5, giving "C:\a\". Text with no backslash gives "". Forward slashes are not separators.
    ''' </summary>
    Public Function GetContainingDirectory(ByVal pstrFilePath As String) As String
        Dim lngCharacter As Integer
        Dim lngLastSlashPosition As Integer
        Dim bolMoreSlashes As Boolean

        lngCharacter = 0
        lngLastSlashPosition = -1

        Try

            Do
                ' Each search starts just past the previous hit; InStr returns 0 once no backslash
                ' remains, which ends the loop.
                lngCharacter = InStr(lngCharacter + 1, pstrFilePath, "\", CompareMethod.Binary)
                bolMoreSlashes = (lngCharacter > 0)
                If bolMoreSlashes = True Then
                    lngLastSlashPosition = lngCharacter
                End If
            Loop While bolMoreSlashes = True

            If (lngLastSlashPosition <> -1 And lngLastSlashPosition > 0) Then
                GetContainingDirectory = Left(pstrFilePath, lngLastSlashPosition)
            Else
                GetContainingDirectory = ""
            End If
        Catch
            GetContainingDirectory = ""
        End Try
    End Function

    Public Class clsINISection
        Private cstrSectionName As String
        Private clstINISettings As New List(Of clsINISetting)

        Public Sub New(ByVal pstrSectionName As String)
            cstrSectionName = pstrSectionName
        End Sub

        Public ReadOnly Property SectionName As String
            Get
                Return cstrSectionName
            End Get
        End Property

        ''' <summary>
        ''' Returns the list itself, so changes made through it show up in the section.
        ''' </summary>
        Public ReadOnly Property Settings As List(Of clsINISetting)
            Get
                Return clstINISettings
            End Get
        End Property

        Friend Sub AddSetting(ByVal pNewSetting As clsINISetting)
            clstINISettings.Add(pNewSetting)
        End Sub
    End Class

    ''' <summary>
    ''' Stores name and value exactly as split from the line, spaces included.
    ''' </summary>
    Public Class clsINISetting
        Private cstrSettingName As String
        Private cstrSettingValue As String

        Public Sub New(ByVal pstrSettingName As String, ByVal pstrSettingValue As String)
            cstrSettingName = pstrSettingName
            cstrSettingValue = pstrSettingValue
        End Sub

        Public ReadOnly Property SettingName As String
            Get
                Return cstrSettingName
            End Get
        End Property

        Public ReadOnly Property SettingValue As String
            Get
                Return cstrSettingValue
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Text before the first "[" is ignored, and every "[" starts a new piece. A piece's first CR
    ''' LF line must end with "]" to count as a header. Blank lines are skipped, and other lines
    ''' need exactly one "=". A bad line does not stop parsing: the function's return variable holds
    ''' the error, and a later bad line replaces an earlier one.
    ''' </summary>
    Public Function ReadINI(ByVal pstrFileName As String) As ClsError
        Dim objFileData As ClsError
        Dim strFileData As String 'As In-Memory file data
        Dim astrBracketSplit() As String 'Just split by bracket
        Dim astrBreaks() As String 'Split into lines
        Dim astrSettingLine() As String 'Line with settings "="
        Dim lngSectionLoop As Integer, lngBreakLoop As Integer

        Dim lstINISections As New List(Of clsINISection)


        objFileData = modFileDIR.GetAllFileData(pstrFileName, False)

        If objFileData.HasError = False Then
            strFileData = CStr(objFileData.ReturnData)

            'Split into [ bracket section data
            astrBracketSplit = Split(strFileData, "[")

            If UBound(astrBracketSplit) > 0 Then
                For lngSectionLoop = 1 To UBound(astrBracketSplit)
                    'Split each section by breaks
                    astrBreaks = Split(astrBracketSplit(lngSectionLoop), vbCrLf)


                    ' "[Main]" CR LF "Key=1" splits into "Main]" and "Key=1"; dropping the last
                    ' character of the header gives the section name "Main".
                    If Right(astrBreaks(0), 1) = "]" Then
                        lstINISections.Add(New clsINISection(Left(astrBreaks(0), Len(astrBreaks(0)) - 1)))

                        For lngBreakLoop = 1 To UBound(astrBreaks)

                            If astrBreaks(lngBreakLoop) <> "" Then
                                'Setting line - Split by "="
                                astrSettingLine = Split(astrBreaks(lngBreakLoop), "=")
                                ' "Key=1" is accepted, while "Key" or "a=b=c" sets the error. The
                                ' setting goes into the section added just above.
                                If UBound(astrSettingLine) = 1 Then
                                    lstINISections(lstINISections.Count - 1).AddSetting(New clsINISetting(astrSettingLine(0), astrSettingLine(1)))
                                Else
                                    'Problem - Not enough "=" values
                                    ReadINI = New ClsError(True, Nothing, "INI line does not contain '='")
                                End If
                            End If
                        Next lngBreakLoop
                    Else
                        'Problem - Not enough "]" values
                        ReadINI = New ClsError(True, Nothing, "INI File corrupt.  Section header missing ]")
                    End If
                Next lngSectionLoop

                ' A bad line or header found above is reported instead of the sections read.
                Return If(ReadINI, New ClsError(False, Nothing, lstINISections))
            Else
                Return New ClsError(True, Nothing, "INI File corrupt.  No sections found.")
            End If
        Else
            Return New ClsError(True, objFileData.Exception, "Unable to read INI file.")
        End If
    End Function


    ''' <summary>
    ''' Searches sections in list order and returns the first matching setting inside any section
    ''' with that name, so duplicates resolve to the earliest. A miss or a Nothing list returns an
    ''' error message in ReturnData.
    ''' </summary>
    Public Function GetINIData(ByVal pclsINISections As List(Of clsINISection), ByVal pstrSectionName As String, ByVal pstrSettingName As String) As ClsError
        Dim lngSectionLoop As Integer, lngSettingLoop As Integer


        If pclsINISections IsNot Nothing Then
            For lngSectionLoop = 0 To pclsINISections.Count - 1
                If pclsINISections(lngSectionLoop).SectionName = pstrSectionName Then
                    For lngSettingLoop = 0 To pclsINISections(lngSectionLoop).Settings.Count - 1
                        If pclsINISections(lngSectionLoop).Settings(lngSettingLoop).SettingName = pstrSettingName Then
                            Return New ClsError(False, Nothing, pclsINISections(lngSectionLoop).Settings(lngSettingLoop).SettingValue)
                        End If
                    Next lngSettingLoop
                End If
            Next lngSectionLoop

            Return New ClsError(True, Nothing, "Section '" & pstrSectionName & "', Setting '" & pstrSettingName & "' Not Found.")
        Else
            Return New ClsError(True, Nothing, "No INI file data exists")
        End If
    End Function
End Module
