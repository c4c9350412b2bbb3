Option Strict Off
Option Explicit On

Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' Each CloseFormHandler pairs one host window with one form field, its open flag and its own
    ''' one-shot skip flag. All of them follow the same skip, close, clear and reset order as this
    ''' one.
    ''' </summary>
    Public Shared Sub CloseFormHandler01(ByVal sender As Object, ByVal e As EventArgs)
        ' The skip flag is one-shot. It is cleared as it is read, so only this one close is
        ' skipped, and Window01 and Window01Open keep their current values.
        If DictionaryAddIn.SuppressClose01 Then DictionaryAddIn.SuppressClose01 = False : Return
        ' Close runs before the field is set to Nothing. A second call then finds Nothing and does
        ' not call Close again on a form that is already closed.
        If DictionaryAddIn.Window01 IsNot Nothing Then CType(DictionaryAddIn.Window01, Form).Close() : DictionaryAddIn.Window01 = Nothing
        ' The open flag is cleared even when no form was held, so it always ends False after a
        ' close that is not skipped.
        DictionaryAddIn.Window01Open = False
    End Sub

    Public Shared Sub CloseFormHandler02(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose02 Then DictionaryAddIn.SuppressClose02 = False : Return
        If DictionaryAddIn.Window02 IsNot Nothing Then CType(DictionaryAddIn.Window02, Form).Close() : DictionaryAddIn.Window02 = Nothing
        DictionaryAddIn.Window02Open = False
    End Sub

    Public Shared Sub CloseFormHandler03(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose03 Then DictionaryAddIn.SuppressClose03 = False : Return
        If DictionaryAddIn.Window03 IsNot Nothing Then CType(DictionaryAddIn.Window03, Form).Close() : DictionaryAddIn.Window03 = Nothing
        DictionaryAddIn.Window03Open = False
    End Sub

    Public Shared Sub CloseFormHandler04(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose04 Then DictionaryAddIn.SuppressClose04 = False : Return
        If DictionaryAddIn.Window04 IsNot Nothing Then CType(DictionaryAddIn.Window04, Form).Close() : DictionaryAddIn.Window04 = Nothing
        DictionaryAddIn.Window04Open = False
    End Sub

    Public Shared Sub CloseFormHandler05(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose05 Then DictionaryAddIn.SuppressClose05 = False : Return
        If DictionaryAddIn.Window05 IsNot Nothing Then CType(DictionaryAddIn.Window05, Form).Close() : DictionaryAddIn.Window05 = Nothing
        DictionaryAddIn.Window05Open = False
    End Sub

    Public Shared Sub CloseTimerWindowHandler(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose06 Then DictionaryAddIn.SuppressClose06 = False : Return
        If DictionaryAddIn.FirstGrid IsNot Nothing Then
            ' The timer is stopped before the form closes, so no tick runs against a form that is
            ' closing or disposed.
            DictionaryAddIn.FirstGrid.tmrWindows.Enabled = False
            CType(DictionaryAddIn.FirstGrid, Form).Close() : DictionaryAddIn.FirstGrid = Nothing
            ' Unlike the other handlers, FirstGridOpen is cleared only when a form reference is
            ' held.
            DictionaryAddIn.FirstGridOpen = False
        End If
    End Sub

    Public Shared Sub CloseFormHandler07(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose07 Then DictionaryAddIn.SuppressClose07 = False : Return
        If DictionaryAddIn.Window07 IsNot Nothing Then CType(DictionaryAddIn.Window07, Form).Close() : DictionaryAddIn.Window07 = Nothing
        DictionaryAddIn.Window07Open = False
    End Sub

    Public Shared Sub CloseFormHandler08(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose08 Then DictionaryAddIn.SuppressClose08 = False : Return
        If DictionaryAddIn.Window08 IsNot Nothing Then CType(DictionaryAddIn.Window08, Form).Close() : DictionaryAddIn.Window08 = Nothing
        DictionaryAddIn.Window08Open = False
    End Sub

    Public Shared Sub CloseFormHandler09(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose09 Then DictionaryAddIn.SuppressClose09 = False : Return
        If DictionaryAddIn.Window09 IsNot Nothing Then CType(DictionaryAddIn.Window09, Form).Close() : DictionaryAddIn.Window09 = Nothing
        DictionaryAddIn.Window09Open = False
    End Sub

    Public Shared Sub CloseFormHandler10(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose10 Then DictionaryAddIn.SuppressClose10 = False : Return
        If DictionaryAddIn.Window10 IsNot Nothing Then CType(DictionaryAddIn.Window10, Form).Close() : DictionaryAddIn.Window10 = Nothing
        DictionaryAddIn.Window10Open = False
    End Sub

    Public Shared Sub CloseFormHandler11(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose11 Then DictionaryAddIn.SuppressClose11 = False : Return
        If DictionaryAddIn.Window11 IsNot Nothing Then CType(DictionaryAddIn.Window11, Form).Close() : DictionaryAddIn.Window11 = Nothing
        DictionaryAddIn.Window11Open = False
    End Sub

    Public Shared Sub CloseFormHandler12(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose12 Then DictionaryAddIn.SuppressClose12 = False : Return
        If DictionaryAddIn.Window12 IsNot Nothing Then CType(DictionaryAddIn.Window12, Form).Close() : DictionaryAddIn.Window12 = Nothing
        DictionaryAddIn.Window12Open = False
    End Sub

    Public Shared Sub CloseFormHandler13(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose13 Then DictionaryAddIn.SuppressClose13 = False : Return
        If DictionaryAddIn.SecondGrid IsNot Nothing Then CType(DictionaryAddIn.SecondGrid, Form).Close() : DictionaryAddIn.SecondGrid = Nothing
        DictionaryAddIn.SecondGridOpen = False
    End Sub

    Public Shared Sub CloseFormHandler14(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose14 Then DictionaryAddIn.SuppressClose14 = False : Return
        If DictionaryAddIn.Window14 IsNot Nothing Then CType(DictionaryAddIn.Window14, Form).Close() : DictionaryAddIn.Window14 = Nothing
        DictionaryAddIn.Window14Open = False
    End Sub

    Public Shared Sub CloseFormHandler15(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose15 Then DictionaryAddIn.SuppressClose15 = False : Return
        If DictionaryAddIn.Window15 IsNot Nothing Then CType(DictionaryAddIn.Window15, Form).Close() : DictionaryAddIn.Window15 = Nothing
        DictionaryAddIn.Window15Open = False
    End Sub

    Public Shared Sub CloseFormHandler16(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose16 Then DictionaryAddIn.SuppressClose16 = False : Return
        If DictionaryAddIn.Window16 IsNot Nothing Then CType(DictionaryAddIn.Window16, Form).Close() : DictionaryAddIn.Window16 = Nothing
        DictionaryAddIn.Window16Open = False
    End Sub

    Public Shared Sub CloseFormHandler17(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose17 Then DictionaryAddIn.SuppressClose17 = False : Return
        If DictionaryAddIn.Window17 IsNot Nothing Then CType(DictionaryAddIn.Window17, Form).Close() : DictionaryAddIn.Window17 = Nothing
        DictionaryAddIn.Window17Open = False
    End Sub

    Public Shared Sub CloseFormHandler18(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose18 Then DictionaryAddIn.SuppressClose18 = False : Return
        If DictionaryAddIn.Window18 IsNot Nothing Then CType(DictionaryAddIn.Window18, Form).Close() : DictionaryAddIn.Window18 = Nothing
        DictionaryAddIn.Window18Open = False
    End Sub

    Public Shared Sub CloseFormHandler19(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose19 Then DictionaryAddIn.SuppressClose19 = False : Return
        If DictionaryAddIn.Window19 IsNot Nothing Then CType(DictionaryAddIn.Window19, Form).Close() : DictionaryAddIn.Window19 = Nothing
        DictionaryAddIn.Window19Open = False
    End Sub

    Public Shared Sub CloseFormHandler20(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose20 Then DictionaryAddIn.SuppressClose20 = False : Return
        If DictionaryAddIn.Window20 IsNot Nothing Then CType(DictionaryAddIn.Window20, Form).Close() : DictionaryAddIn.Window20 = Nothing
        DictionaryAddIn.Window20Open = False
    End Sub

    Public Shared Sub CloseFormHandler21(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose21 Then DictionaryAddIn.SuppressClose21 = False : Return
        If DictionaryAddIn.Window21 IsNot Nothing Then CType(DictionaryAddIn.Window21, Form).Close() : DictionaryAddIn.Window21 = Nothing
        DictionaryAddIn.Window21Open = False
    End Sub

    Public Shared Sub SuppressNextClose(ByVal sender As Object, ByVal e As EventArgs)
        ' Sets the flag that CloseWindowAndResetPending reads, so only the next close of the
        ' SixthGrid host leaves SixthGrid and SixthGridOpen as they are. The flag is cleared when
        ' it is consumed.
        DictionaryAddIn.SuppressClose25 = True
    End Sub

    Public Shared Sub CaptureParentDictionaryForm(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Only the first activation is recorded. Later activations keep that first parent
            ' until something else resets the field to Nothing.
            If DictionaryAddIn.ParentDictionaryForm Is Nothing Then
                ' If sender is not a Window, TryCast yields Nothing and reading Parent throws. The
                ' empty Catch then leaves the field Nothing, so the next activation tries again.
                DictionaryAddIn.ParentDictionaryForm = CType(CObj(CType(TryCast(sender, Window), DictionaryElement).Parent), DictionaryForm)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This handler takes CancelEventArgs, so it must be attached to a cancellable closing event,
    ''' not a plain EventArgs event.
    ''' </summary>
    Public Shared Sub CancelClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim success As Boolean = DictionaryAddIn.IsSopEntryForm(DictionaryAddIn.ParentDictionaryForm)
        ' The close is cancelled on every call, whatever IsSopEntryForm returns, so the window
        ' this handler is attached to cannot be closed through this event.
        e.Cancel = True
    End Sub

    Public Shared Sub CloseWindowAndResetPending(ByVal sender As Object, ByVal e As EventArgs)
        ' This runs before the skip check, so the elastic window keyed by MessageKey42 is closed
        ' even when the one-time skip flag swallows the rest of this handler.
        CloseElasticWindow(DictionaryAddIn.MessageKey42, DictionaryAddIn.SixthGrid)
        If DictionaryAddIn.SuppressClose25 Then DictionaryAddIn.SuppressClose25 = False : Return
        If DictionaryAddIn.SixthGrid IsNot Nothing Then CType(DictionaryAddIn.SixthGrid, Form).Close() : DictionaryAddIn.SixthGrid = Nothing
        DictionaryAddIn.SixthGridOpen = False
    End Sub

    Public Shared Sub CloseFormHandler26(ByVal sender As Object, ByVal e As EventArgs)
        ' As in CloseWindowAndResetPending, the elastic window keyed by WindowKey26 is closed
        ' before the skip check, so it closes even when the close is skipped.
        CloseElasticWindow(DictionaryAddIn.WindowKey26, DictionaryAddIn.Window26)
        If DictionaryAddIn.SuppressClose26 Then DictionaryAddIn.SuppressClose26 = False : Return
        If DictionaryAddIn.Window26 IsNot Nothing Then CType(DictionaryAddIn.Window26, Form).Close() : DictionaryAddIn.Window26 = Nothing
        DictionaryAddIn.Window26Open = False
    End Sub

    Public Shared Sub CloseFormHandler27(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose27 Then DictionaryAddIn.SuppressClose27 = False : Return
        If DictionaryAddIn.Window27 IsNot Nothing Then CType(DictionaryAddIn.Window27, Form).Close() : DictionaryAddIn.Window27 = Nothing
        DictionaryAddIn.Window27Open = False
    End Sub

    Public Shared Sub CloseFormHandler28(ByVal sender As Object, ByVal e As EventArgs)
        ' The elastic window keyed by MessageKey43 is closed before the skip check and is not
        ' affected by SuppressClose28.
        CloseElasticWindow(DictionaryAddIn.MessageKey43, DictionaryAddIn.Window28)
        If DictionaryAddIn.SuppressClose28 Then DictionaryAddIn.SuppressClose28 = False : Return
        If DictionaryAddIn.Window28 IsNot Nothing Then CType(DictionaryAddIn.Window28, Form).Close() : DictionaryAddIn.Window28 = Nothing
        DictionaryAddIn.Window28Open = False
    End Sub

    Public Shared Sub CloseFormHandler29(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose29 Then DictionaryAddIn.SuppressClose29 = False : Return
        If DictionaryAddIn.Window29 IsNot Nothing Then CType(DictionaryAddIn.Window29, Form).Close() : DictionaryAddIn.Window29 = Nothing
        DictionaryAddIn.Window29Open = False
    End Sub

    Public Shared Sub CloseFormHandler30(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose30 Then DictionaryAddIn.SuppressClose30 = False : Return
        If DictionaryAddIn.ThirdGrid IsNot Nothing Then CType(DictionaryAddIn.ThirdGrid, Form).Close() : DictionaryAddIn.ThirdGrid = Nothing
        DictionaryAddIn.ThirdGridOpen = False
    End Sub

    Public Shared Sub CloseFormHandler31(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.SuppressClose31 Then DictionaryAddIn.SuppressClose31 = False : Return
        If DictionaryAddIn.FourthGrid IsNot Nothing Then CType(DictionaryAddIn.FourthGrid, Form).Close() : DictionaryAddIn.FourthGrid = Nothing
        DictionaryAddIn.FourthGridOpen = False
    End Sub

End Class

End Namespace
