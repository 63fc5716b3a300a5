Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives formMain the way a user does: dialogs are answered from a timer while they are shown,
''' events are raised on the controls, private state is read through reflection.
''' </summary>
Friend Module Harness
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    Function NewImage() As String
        Dim strPath As String = Path.Combine(Path.GetTempPath(), "editor-test-" & Guid.NewGuid().ToString("N") & ".nes")
        File.WriteAllBytes(strPath, SampleImage.Build())
        Return strPath
    End Function

    ''' <summary>Answers the next dialog that opens with pAnswer, once.</summary>
    Sub WhenDialog(ByVal pAnswer As Action(Of Form))
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In Application.OpenForms
                                     If frm.Visible AndAlso frm.Modal Then
                                         tmr.Stop()
                                         pAnswer(frm)
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>A file dialog's answer: the file name typed in, then its default button.</summary>
    Function FileName(ByVal pstrPath As String) As Action(Of Form)
        Return Sub(frm)
                   Find(frm, Function(ctl) TypeOf ctl Is ComboBox AndAlso CType(ctl, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = pstrPath
                   CType(frm.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Function Find(ByVal pctl As Control, ByVal pMatch As Func(Of Control, Boolean)) As Control
        For Each ctl As Control In pctl.Controls
            If pMatch(ctl) Then Return ctl
            Dim found As Control = Find(ctl, pMatch)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Function Open(ByVal pstrPath As String) As formMain
        Dim frm As New formMain
        WhenDialog(FileName(pstrPath))
        frm.Show()
        Return frm
    End Function

    ''' <summary>Opens pstrPath in a new editor, runs pTest on it, then disposes the editor.</summary>
    Sub WithEditor(ByVal pstrPath As String, ByVal pTest As Action(Of formMain))
        Dim frm As formMain = Open(pstrPath)
        Try
            pTest(frm)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Function GetField(Of T)(ByVal pobj As Object, ByVal pstrName As String) As T
        Return CType(pobj.GetType().GetField(pstrName, Flags).GetValue(pobj), T)
    End Function

    Function CallMethod(ByVal pobj As Object, ByVal pstrName As String, ParamArray pobjArgs() As Object) As Object
        Return pobj.GetType().GetMethod(pstrName, Flags).Invoke(pobj, pobjArgs)
    End Function

    ''' <summary>Raises a control's event as Windows Forms does, e.g. "OnMouseDown".</summary>
    Sub Raise(ByVal pctl As Control, ByVal pstrOn As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(pstrOn, Flags).Invoke(pctl, {e})
    End Sub

    Sub Click(ByVal pctl As Control, ByVal pintX As Integer, ByVal pintY As Integer, Optional ByVal pButton As MouseButtons = MouseButtons.Left)
        Raise(pctl, "OnMouseDown", New MouseEventArgs(pButton, 1, pintX, pintY, 0))
        Raise(pctl, "OnMouseUp", New MouseEventArgs(pButton, 1, pintX, pintY, 0))
    End Sub

    Function Pixel(ByVal pctl As PictureBox, ByVal pintX As Integer, ByVal pintY As Integer) As Integer
        Return CType(pctl.Image, Bitmap).GetPixel(pintX, pintY).ToArgb()
    End Function
End Module
