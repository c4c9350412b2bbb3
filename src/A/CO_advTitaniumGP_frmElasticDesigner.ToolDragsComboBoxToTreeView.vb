' Lets the designer's toolstrip items be dragged: eight items (combo box, comments, label, date,
' files, grid, lookup, tree view) each have MouseDown, MouseMove and MouseUp handlers that share
' one pressed flag. A press arms the flag. The first move while it is armed starts a Link drag
' whose data is the item's own name as a string. A release disarms the flag. Every handler logs
' any exception through cf_logError with the form, sender and event args, then rethrows it.
Imports System.ServiceModel
Imports System.Web.Services
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Bridge

Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

#Region "Toolstrip Events"

    ''' <summary>
    ''' One flag serves all eight items. Any MouseDown sets it, and every MouseUp and MouseMove
    ''' clears it, so whichever item's MouseMove runs next while it is True starts the drag.
    ''' </summary>
    Private CO_MouseIsDown As Boolean


    ''' <summary>
    ''' Only arms the combo box drag. A click with no movement before MouseUp never begins one.
    ''' </summary>
    Private Sub CO_tsComboBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsComboBox.MouseDown
        Try
            CO_MouseIsDown = True
        Catch ex As Exception
            ' Logs with the form, sender and event args for context. The bare Throw then rethrows
            ' the same exception with its stack trace intact, so the failure still reaches the
            ' caller.
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The drag starts on the first move after a press rather than on the press itself, so a simple
    ''' click does not start a drag.
    ''' </summary>
    Private Sub CO_tsComboBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsComboBox.MouseMove
        Try
            If CO_MouseIsDown = True Then
                ' DoDragDrop runs a modal loop and returns only after the drop completes or is
                ' cancelled. The string payload names the source item, and Link is the only effect
                ' offered to targets.
                Dim result As DragDropEffects = Me.CO_tsComboBox.DoDragDrop("CO_tsComboBox", DragDropEffects.Link)
            End If
            ' The flag is cleared after every move, armed or not, so moving again after a drag
            ' ends does not start another one; a new MouseDown is needed.
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Disarms the flag when the button is released before any movement started a drag.
    ''' </summary>
    Private Sub CO_tsComboBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsComboBox.MouseUp
        Try
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Arms the shared flag for the comments item, following the same press, move, release pattern
    ''' as the combo box.
    ''' </summary>
    Private Sub CO_tsComments_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsComments.MouseDown
        Try
            CO_MouseIsDown = True
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Example: MouseDown followed by two MouseMove events gives one drag carrying "CO_tsComments"
    ''' on the first move. The second move sees False and does nothing.
    ''' </summary>
    Private Sub CO_tsComments_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsComments.MouseMove
        Try
            If CO_MouseIsDown = True Then
                Dim result As DragDropEffects = Me.CO_tsComments.DoDragDrop("CO_tsComments", DragDropEffects.Link)
            End If
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears the flag when the comments item is released without moving.
    ''' </summary>
    Private Sub CO_tsComments_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsComments.MouseUp
        Try
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Arms the shared flag for the label item.
    ''' </summary>
    Private Sub CO_tsLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsLabel.MouseDown
        Try
            CO_MouseIsDown = True
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Starts a Link drag carrying "CO_tsLabel", then disarms the flag once the modal drag loop
    ''' returns.
    ''' </summary>
    Private Sub CO_tsLabel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsLabel.MouseMove
        Try
            If CO_MouseIsDown = True Then
                Dim result As DragDropEffects = Me.CO_tsLabel.DoDragDrop("CO_tsLabel", DragDropEffects.Link)
            End If
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears the flag on release of the label item.
    ''' </summary>
    Private Sub CO_tsLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsLabel.MouseUp
        Try
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Arms the shared flag for the date item.
    ''' </summary>
    Private Sub CO_tsDate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsDate.MouseDown
        Try
            CO_MouseIsDown = True
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same armed-move check as the other items. Here the drag's returned effect is not assigned to
    ''' a variable.
    ''' </summary>
    Private Sub CO_tsDate_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsDate.MouseMove
        Try
            If CO_MouseIsDown = True Then
                CO_tsDate.DoDragDrop("CO_tsDate", DragDropEffects.Link)
            End If
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears the flag on release of the date item.
    ''' </summary>
    Private Sub CO_tsDate_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsDate.MouseUp
        Try
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Arms the shared flag for the files item.
    ''' </summary>
    Private Sub CO_tsFiles_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsFiles.MouseDown
        Try
            CO_MouseIsDown = True
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Starts a Link drag carrying "CO_tsFiles" only while the flag is armed.
    ''' </summary>
    Private Sub CO_tsFiles_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsFiles.MouseMove
        Try
            If CO_MouseIsDown = True Then
                Dim result As DragDropEffects = Me.CO_tsFiles.DoDragDrop("CO_tsFiles", DragDropEffects.Link)
            End If
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears the flag on release of the files item.
    ''' </summary>
    Private Sub CO_tsFiles_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsFiles.MouseUp
        Try
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Arms the shared flag for the grid item.
    ''' </summary>
    Private Sub CO_tsGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsGrid.MouseDown
        Try
            CO_MouseIsDown = True
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Starts a Link drag carrying "CO_tsGrid", then disarms the flag so only one drag happens per
    ''' press.
    ''' </summary>
    Private Sub CO_tsGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsGrid.MouseMove
        Try
            If CO_MouseIsDown = True Then
                Dim result As DragDropEffects = Me.CO_tsGrid.DoDragDrop("CO_tsGrid", DragDropEffects.Link)
            End If
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears the flag on release of the grid item.
    ''' </summary>
    Private Sub CO_tsGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsGrid.MouseUp
        Try
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Arms the shared flag for the lookup item.
    ''' </summary>
    Private Sub CO_tsLookup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsLookup.MouseDown
        Try
            CO_MouseIsDown = True
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Starts a Link drag carrying "CO_tsLookup" on the first move after a press.
    ''' </summary>
    Private Sub CO_tsLookup_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsLookup.MouseMove
        Try
            If CO_MouseIsDown = True Then
                Dim result As DragDropEffects = Me.CO_tsLookup.DoDragDrop("CO_tsLookup", DragDropEffects.Link)
            End If
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears the flag on release of the lookup item.
    ''' </summary>
    Private Sub CO_tsLookup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsLookup.MouseUp
        Try
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Arms the shared flag for the tree view item.
    ''' </summary>
    Private Sub CO_tsTreeView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsTreeView.MouseDown
        Try
            CO_MouseIsDown = True
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Starts a Link drag carrying "CO_tsTreeView". A drop target can tell this item apart from the
    ''' other seven by this string alone.
    ''' </summary>
    Private Sub CO_tsTreeView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsTreeView.MouseMove
        Try
            If CO_MouseIsDown = True Then
                Dim result As DragDropEffects = Me.CO_tsTreeView.DoDragDrop("CO_tsTreeView", DragDropEffects.Link)
            End If
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears the flag on release of the tree view item, ending the press with no drag if the mouse
    ''' never moved.
    ''' </summary>
    Private Sub CO_tsTreeView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tsTreeView.MouseUp
        Try
            CO_MouseIsDown = False
        Catch ex As Exception
            cf_logError(ex, Me, sender, e)
            Throw
        End Try
    End Sub

#End Region

End Class
End Namespace
