' Handlers for the purchase tab of the registration form. A click on the tab strip finds which tab
' was hit, and the first visit to the second tab fills the product list: it shows a loading row
' and message, lets the form repaint, then calls the product loader. The portal button opens a
' page through the shell.
Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm


    Private Sub CO_tabPurchase_MouseClick(ByVal e As Object, ByVal g As System.Windows.Forms.MouseEventArgs) Handles _
        CO_tabPurchase.MouseClick
        Dim i2 As Integer
        Try
            For i2 = 0 To (Me.CO_tabPurchase.TabCount - 1)
                ' Hit-tests each tab's header rectangle against the click point, so a click
                ' anywhere on a tab's header selects that tab's index.
                Dim oTabRect As Rectangle = Me.CO_tabPurchase.GetTabRect(i2)
                If (oTabRect.Contains(g.Location)) Then
                    ' Index 1 is the second tab; an empty list means products have not been loaded
                    ' yet.
                    If (i2 = 1) And (Me.CO_lvProducts.Items.Count = 0) Then
                        Me.CO_lvProducts.Clear()
                        Dim PayLoad As ListViewItem = Me.CO_lvProducts.Items.Add(TitaniumGP_LOADING_MESSAGE)
                        Me.CO_lbl_PurchaseMessage.Text = TitaniumGP_LOADING_SUBMESSAGE
                        ' Lets the placeholder row and message paint before the loader call below
                        ' runs on this thread.
                        System.Windows.Forms.Application.DoEvents()
                        CO_GetSubscriptionProducts()
                    End If
                End If
            Next
        Catch ex As Exception

        Finally
            ' Runs after every click, even a miss or a failed load, so the loading message never
            ' stays on screen.
            Me.CO_lbl_PurchaseMessage.Text = ""
        End Try
    End Sub

    Private Sub CO_btn_p_SubscriptionPortal_Click(ByVal e As Object, ByVal g As System.EventArgs) Handles _
        CO_btn_p_SubscriptionPortal.Click
        Try
            System.Diagnostics.Process.Start(A_SERVICES_TIMEOUT_ADVLICENSE_PAGE)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CO_lblPurchaseOption_Click(sender As Object, e As System.EventArgs) Handles CO_lblPurchaseOption.Click
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CO_pnlPurchase_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _
        CO_pnlPurchase.Paint
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CO_btn_p_SaveRegistration_DoubleClick(ByVal e As Object, ByVal g As System.EventArgs) Handles _
        CO_btn_p_SaveRegistration.DoubleClick
        Try

        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
