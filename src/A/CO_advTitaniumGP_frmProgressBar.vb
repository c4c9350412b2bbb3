Namespace A
Public Class CO_advTitaniumGP_frmProgressBar


    Public CO_Message As String = ""
    ' Set when the form runs on its own thread, so it closes through CO_CloseMe.
    Public CO_InAThread As Boolean = False
    Public CO_FormTitle As String = ""

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles CO_Timer1.Tick
        Try
            ' Stops the timer while a tick runs. It is re-enabled only while the paste is still
            ' running, so polling ends once "Done" is seen.
            Me.CO_Timer1.Enabled = False
            If CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = "Done" Then
                ' Clears the shared status so the next progress window does not close at once.
                CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = ""
                If CO_InAThread Then
                    CO_CloseMe()
                Else
                    Me.Close()
                End If
            Else
                Me.CO_lblMessage.Text = CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords
                Me.CO_Timer1.Enabled = True
            End If
        Catch ex As Exception
            ' A failed poll is ignored; the timer then stays off.
        End Try
    End Sub
    ''' <summary>
    ''' Re-invokes itself on the form's thread when called from another thread.
    ''' </summary>
    Private Sub CO_CloseMe()
        If Me.InvokeRequired Then
            Dim CO_d As New MethodInvoker(AddressOf CO_CloseMe)
            Me.Invoke(CO_d)
        Else
            Me.Close()
        End If
    End Sub
    Private Sub CO_frmProgressBar_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_left <> 0 Then
            Me.Left = CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_left + 10
            Me.Top = CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_top + 115
        End If
        If Me.CO_FormTitle.Trim <> "" Then
            Me.Text = Me.CO_FormTitle
        End If
        ' The position is used only once. A left of 0 means no position, so the next window keeps
        ' its default place.
        CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_left = 0
        CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_top = 0
        CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_right = 0
        CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_bottom = 0
    End Sub
End Class
End Namespace
