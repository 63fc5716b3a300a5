Imports System.IO.Ports
Module modCOM
    ''' <summary>
    ''' Tries COM1 to COM100 by opening and closing each one. Every port that opens without error is
    ''' appended to ComPorts. The result stays 1 when none opens and becomes 0 after the first
    ''' success.
    ''' </summary>
    Public Function FindCOMPorts(ByRef COMDevice As SerialPort, ByRef ComPorts() As String) As Int64
        Dim intIndex As Integer

        FindCOMPorts = 1
        ComPorts = Nothing

        ' A failed Open falls through to the error check instead of ending the scan, and Err is
        ' cleared before the next port.
        On Error Resume Next

        Rem // Go through ports one by one assuming that no more
        Rem // than 100 COM ports are installed
        For intIndex = 1 To 100

            Rem // Attempt to open the COM port
            COMDevice.PortName = "COM" & intIndex
            COMDevice.Open()

            Rem // Close the COM port
            COMDevice.Close()

            Debug.Print(Err.Number)

            Rem // Handle errors
            If Not Err.Number = 8002 And Not Err.Number = 8012 Then
                If Err.Number = 0 Then
                    FindCOMPorts = False
                    Dim lngSlot As Long = AutoRedim(ComPorts)
                    ComPorts(lngSlot) = intIndex
                End If
            Else
                Rem // An error has occurred
            End If
            Rem // Clear error
            Err.Clear()

        Next intIndex
        On Error GoTo 0
    End Function
End Module
