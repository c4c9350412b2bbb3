' Three handlers for tab-selection events on a TabControl. Each acts only when the sender is
' exactly a TabControl, and each reaches the owning frmElastic through the sender's late-bound Frm
' member. SaveChangesOnTabChange saves only when the form reports unsaved changes, then reloads
' data for the selected tab. SaveTabState always saves, then fills controls for the selected tab.
' Any exception is shown in a message box instead of being rethrown.
Imports System.Drawing.Design
Imports System.Reflection
Imports daltaDex
Namespace App
Partial Class FormEventHandlers
    Public Shared Sub ValidateTabSelection(sender As Object, e As TabControlCancelEventArgs)

        Try
            ' The Is comparison matches TabControl itself and not subclasses, so a derived tab
            ' control falls through with nothing done.
            If sender.GetType() Is GetType(TabControl) Then
                Select Case True
                    Case Else
                        Dim tabs As TabControl = sender
                        ' Frm is resolved at run time, so a sender without that member throws here
                        ' and ends up in the Catch below.
                        Dim elasticForm As frmElastic = sender.Frm
                        If tabs.SelectedTab.Name.ToString = "TabCountries" Then

                        End If
                End Select
            End If
        Catch ex As Exception
            ' e.Cancel is never set, so an error does not block the tab change.
            Dim answer = MessageBox.Show("Error: " & ex.Message)
        End Try

    End Sub
    Public Shared Sub SaveChangesOnTabChange(sender As Object, e As TabControlCancelEventArgs)

        Try
            If sender.GetType() Is GetType(TabControl) Then
                Select Case True
                    Case Else

                        Dim tabs As TabControl = sender
                        Dim elasticForm As frmElastic = sender.Frm
                        If elasticForm.HasUnsavedChanges Then
                            ' The result of SaveFormData is not checked, so the reload below runs
                            ' even if saving reports a failure.
                            Dim saved = SaveFormData(elasticForm, elasticForm.Key1, elasticForm.Key2, elasticForm.Key3, elasticForm.Key4, elasticForm.Key5, elasticForm.Key6)
                        End If

                        ' Runs whether or not a save happened, passing the six keys used for
                        ' saving and the selected tab's name.
                        LoadElasticData(elasticForm, True, elasticForm.Key1, elasticForm.Key2, elasticForm.Key3, elasticForm.Key4, elasticForm.Key5, elasticForm.Key6, tabs.SelectedTab.Name.ToString)
                End Select
            End If
        Catch ex As Exception
            Dim answer = MessageBox.Show("Error: " & ex.Message)
        End Try

    End Sub
    Public Shared Sub SaveTabState(sender As Object, e As TabControlCancelEventArgs)

        Try
            If sender.GetType() Is GetType(TabControl) Then
                Select Case True
                    Case Else

                        Dim tabs As TabControl = sender
                        Dim elasticForm As frmElastic = sender.Frm
                        ' Unlike SaveChangesOnTabChange, this saves without checking
                        ' HasUnsavedChanges first.
                        Dim saved = SaveFormData(elasticForm, elasticForm.Key1, elasticForm.Key2, elasticForm.Key3, elasticForm.Key4, elasticForm.Key5, elasticForm.Key6)
                        PopulateControlsFromKeys(elasticForm, tabs.SelectedTab.Name.ToString)
                End Select
            End If
        Catch ex As Exception
            Dim answer = MessageBox.Show("Error: " & ex.Message)
        End Try

    End Sub


End Class
End Namespace
