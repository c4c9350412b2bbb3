Imports System.Drawing.Design
Imports System.Reflection
Imports daltaDex
Namespace App
Partial Class FormEventHandlers
    Public Shared Sub ValidateTabSelection(sender As Object, e As TabControlCancelEventArgs)

        Try
            ' Exact type match: a control derived from TabControl fails this test and the handler
            ' does nothing.
            If sender.GetType() Is GetType(TabControl) Then
                Select Case True
                    Case Else
                        Dim tc As TabControl = sender
                        ' Frm is resolved at run time because sender is typed Object; if it is
                        ' missing, the catch below reports it.
                        Dim T As frmElastic = sender.Frm
                        If tc.SelectedTab.Name.ToString = "TabCountries" Then

                        End If
                End Select
            End If
        Catch ex As Exception
            Dim r = MessageBox.Show("Error: " & ex.Message)
        End Try

    End Sub
    Public Shared Sub SaveChangesOnTabChange(sender As Object, e As TabControlCancelEventArgs)

        Try
            If sender.GetType() Is GetType(TabControl) Then
                Select Case True
                    Case Else

                        Dim tc As TabControl = sender
                        Dim T As frmElastic = sender.Frm
                        ' Pending edits are saved first so the reload below does not overwrite
                        ' them.
                        If T.AmIChanged Then
                            Dim r = SaveFormData(T, T.Key1, T.Key2, T.Key3, T.Key4, T.Key5, T.Key6)
                        End If

                        LoadElasticData(T, True, T.Key1, T.Key2, T.Key3, T.Key4, T.Key5, T.Key6, tc.SelectedTab.Name.ToString)
                End Select
            End If
        Catch ex As Exception
            Dim r = MessageBox.Show("Error: " & ex.Message)
        End Try

    End Sub
    Public Shared Sub SaveTabState(sender As Object, e As TabControlCancelEventArgs)

        Try
            If sender.GetType() Is GetType(TabControl) Then
                Select Case True
                    Case Else

                        Dim tc As TabControl = sender
                        Dim T As frmElastic = sender.Frm
                        ' Saves every time, even when nothing changed.
                        Dim r = SaveFormData(T, T.Key1, T.Key2, T.Key3, T.Key4, T.Key5, T.Key6)
                        PopulateControlsFromKeys(T, tc.SelectedTab.Name.ToString)
                End Select
            End If
        Catch ex As Exception
            ' e.Cancel is never set, so the tab switch goes ahead even after an error.
            Dim r = MessageBox.Show("Error: " & ex.Message)
        End Try

    End Sub


End Class
End Namespace
