Namespace App
Partial Friend Class FormEventHandlers
    ''' <summary>
    ''' The signature matches EventHandler so the handler can be attached to the host window's close
    ''' event. Sender and e are never read, so the number in the handler name alone decides which
    ''' slot is cleaned up. Handlers 02 to 32 keep the same order: skip check, close and forget the
    ''' companion form, then reset the open flag.
    ''' </summary>
    Public Shared Sub HandleFormClosing01(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The skip flag works once. It is cleared before leaving, so only this one close is
        ' ignored and the next close of this window runs the full cleanup. While the close is
        ' skipped, ChildForm01 stays open and IsOpen01 stays True.
        If DictionaryAddIn.SkipClose01 Then
            DictionaryAddIn.SkipClose01 = False
            Exit Sub
        End If
        ' This guard covers a window that closes with no companion form, and a repeat call after
        ' the field was already cleared. Calling Close on Nothing would raise a
        ' NullReferenceException.
        If DictionaryAddIn.ChildForm01 IsNot Nothing Then
            ' CType raises an InvalidCastException if the stored object is not a Form, so
            ' ChildForm01 may only ever hold a Form.
            CType(DictionaryAddIn.ChildForm01, System.Windows.Forms.Form).Close()
            ' This has to come after Close. Clearing the field first would drop the only reference
            ' here and leave the form open. Once the field is cleared, a repeat call takes the
            ' Nothing path and does not close the same form again. If Close throws, this line and
            ' the IsOpen01 reset are not reached, so the window still counts as open.
            DictionaryAddIn.ChildForm01 = Nothing
        End If
        ' This runs whether or not a companion form existed, so IsOpen01 is False after every
        ' close that is not skipped.
        DictionaryAddIn.IsOpen01 = False
    End Sub

    Public Shared Sub HandleFormClosing02(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in handler 01, the flag is cleared before leaving, so it suppresses exactly one close
        ' of this window.
        If DictionaryAddIn.SkipClose02 Then
            DictionaryAddIn.SkipClose02 = False
            Exit Sub
        End If
        ' The companion form is closed before the field is cleared, and the field is checked for
        ' Nothing first, so a second close of this window does not reach Close.
        If DictionaryAddIn.ChildForm02 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm02, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm02 = Nothing
        End If
        ' This is reached only when the skip flag was not set, and it is reset even when no
        ' companion form was open.
        DictionaryAddIn.IsOpen02 = False
    End Sub

    Public Shared Sub HandleFormClosing03(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose03 Then
            DictionaryAddIn.SkipClose03 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm03 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm03, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm03 = Nothing
        End If
        DictionaryAddIn.IsOpen03 = False
    End Sub

    Public Shared Sub HandleFormClosing04(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose04 Then
            DictionaryAddIn.SkipClose04 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm04 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm04, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm04 = Nothing
        End If
        DictionaryAddIn.IsOpen04 = False
    End Sub

    Public Shared Sub HandleFormClosing05(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose05 Then
            DictionaryAddIn.SkipClose05 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm05 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm05, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm05 = Nothing
        End If
        DictionaryAddIn.IsOpen05 = False
    End Sub

    Public Shared Sub HandleFormClosing06(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose06 Then
            DictionaryAddIn.SkipClose06 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm06 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm06, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm06 = Nothing
        End If
        DictionaryAddIn.IsOpen06 = False
    End Sub

    Public Shared Sub HandleFormClosing07(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose07 Then
            DictionaryAddIn.SkipClose07 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm07 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm07, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm07 = Nothing
        End If
        DictionaryAddIn.IsOpen07 = False
    End Sub

    Public Shared Sub HandleFormClosing08(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose08 Then
            DictionaryAddIn.SkipClose08 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm08 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm08, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm08 = Nothing
        End If
        DictionaryAddIn.IsOpen08 = False
    End Sub

    Public Shared Sub HandleFormClosing09(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose09 Then
            DictionaryAddIn.SkipClose09 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm09 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm09, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm09 = Nothing
        End If
        DictionaryAddIn.IsOpen09 = False
    End Sub

    Public Shared Sub HandleFormClosing10(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose10 Then
            DictionaryAddIn.SkipClose10 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm10 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm10, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm10 = Nothing
        End If
        DictionaryAddIn.IsOpen10 = False
    End Sub

    Public Shared Sub HandleFormClosing11(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose11 Then
            DictionaryAddIn.SkipClose11 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm11 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm11, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm11 = Nothing
        End If
        DictionaryAddIn.IsOpen11 = False
    End Sub

    Public Shared Sub HandleFormClosing12(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose12 Then
            DictionaryAddIn.SkipClose12 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm12 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm12, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm12 = Nothing
        End If
        DictionaryAddIn.IsOpen12 = False
    End Sub

    Public Shared Sub HandleFormClosing13(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose13 Then
            DictionaryAddIn.SkipClose13 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm13 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm13, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm13 = Nothing
        End If
        DictionaryAddIn.IsOpen13 = False
    End Sub

    Public Shared Sub HandleFormClosing14(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose14 Then
            DictionaryAddIn.SkipClose14 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm14 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm14, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm14 = Nothing
        End If
        DictionaryAddIn.IsOpen14 = False
    End Sub

    Public Shared Sub HandleFormClosing15(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Handlers 15 to 18 have no skip check. Every call closes ChildForm15 if it is set and
        ' resets IsOpen15.
        If DictionaryAddIn.ChildForm15 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm15, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm15 = Nothing
        End If
        DictionaryAddIn.IsOpen15 = False
    End Sub

    Public Shared Sub HandleFormClosing16(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in handler 15, there is no skip flag here, so every close of this window runs the
        ' cleanup.
        If DictionaryAddIn.ChildForm16 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm16, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm16 = Nothing
        End If
        DictionaryAddIn.IsOpen16 = False
    End Sub

    Public Shared Sub HandleFormClosing17(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in handler 15, there is no skip flag here, so every close of this window runs the
        ' cleanup.
        If DictionaryAddIn.ChildForm17 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm17, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm17 = Nothing
        End If
        DictionaryAddIn.IsOpen17 = False
    End Sub

    Public Shared Sub HandleFormClosing18(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in handler 15, there is no skip flag here, so every close of this window runs the
        ' cleanup.
        If DictionaryAddIn.ChildForm18 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm18, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm18 = Nothing
        End If
        DictionaryAddIn.IsOpen18 = False
    End Sub

    Public Shared Sub HandleFormClosing19(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose19 Then
            DictionaryAddIn.SkipClose19 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm19 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm19, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm19 = Nothing
        End If
        DictionaryAddIn.IsOpen19 = False
    End Sub

    Public Shared Sub HandleFormClosing20(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose20 Then
            DictionaryAddIn.SkipClose20 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm20 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm20, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm20 = Nothing
        End If
        DictionaryAddIn.IsOpen20 = False
    End Sub

    Public Shared Sub HandleFormClosing21(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose21 Then
            DictionaryAddIn.SkipClose21 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm21 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm21, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm21 = Nothing
        End If
        DictionaryAddIn.IsOpen21 = False
    End Sub

    Public Shared Sub HandleFormClosing22(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose22 Then
            DictionaryAddIn.SkipClose22 = False
            Exit Sub
        End If
        ' In this slot the companion form is held in FifthGridForm, while the skip and open flags
        ' still carry the number 22.
        If DictionaryAddIn.FifthGridForm IsNot Nothing Then
            CType(DictionaryAddIn.FifthGridForm, System.Windows.Forms.Form).Close()
            ' Clearing FifthGridForm means a repeat close of this window finds Nothing and only
            ' resets IsOpen22.
            DictionaryAddIn.FifthGridForm = Nothing
        End If
        DictionaryAddIn.IsOpen22 = False
    End Sub

    Public Shared Sub HandleFormClosing23(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose23 Then
            DictionaryAddIn.SkipClose23 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm23 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm23, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm23 = Nothing
        End If
        DictionaryAddIn.IsOpen23 = False
    End Sub

    Public Shared Sub HandleFormClosing24(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose24 Then
            DictionaryAddIn.SkipClose24 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm24 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm24, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm24 = Nothing
        End If
        DictionaryAddIn.IsOpen24 = False
    End Sub

    Public Shared Sub HandleFormClosing25(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose25 Then
            DictionaryAddIn.SkipClose25 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm25 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm25, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm25 = Nothing
        End If
        DictionaryAddIn.IsOpen25 = False
    End Sub

    Public Shared Sub HandleFormClosing26(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose26 Then
            DictionaryAddIn.SkipClose26 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm26 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm26, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm26 = Nothing
        End If
        DictionaryAddIn.IsOpen26 = False
    End Sub

    Public Shared Sub HandleFormClosing27(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose27 Then
            DictionaryAddIn.SkipClose27 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm27 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm27, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm27 = Nothing
        End If
        DictionaryAddIn.IsOpen27 = False
    End Sub

    Public Shared Sub HandleFormClosing28(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose28 Then
            DictionaryAddIn.SkipClose28 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm28 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm28, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm28 = Nothing
        End If
        DictionaryAddIn.IsOpen28 = False
    End Sub

    Public Shared Sub HandleFormClosing29(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose29 Then
            DictionaryAddIn.SkipClose29 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm29 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm29, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm29 = Nothing
        End If
        DictionaryAddIn.IsOpen29 = False
    End Sub

    Public Shared Sub HandleFormClosing30(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose30 Then
            DictionaryAddIn.SkipClose30 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm30 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm30, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm30 = Nothing
        End If
        DictionaryAddIn.IsOpen30 = False
    End Sub

    Public Shared Sub HandleFormClosing31(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose31 Then
            DictionaryAddIn.SkipClose31 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm31 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm31, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm31 = Nothing
        End If
        DictionaryAddIn.IsOpen31 = False
    End Sub

    Public Shared Sub HandleFormClosing32(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipClose32 Then
            DictionaryAddIn.SkipClose32 = False
            Exit Sub
        End If
        If DictionaryAddIn.ChildForm32 IsNot Nothing Then
            CType(DictionaryAddIn.ChildForm32, System.Windows.Forms.Form).Close()
            DictionaryAddIn.ChildForm32 = Nothing
        End If
        DictionaryAddIn.IsOpen32 = False
    End Sub

End Class
End Namespace
