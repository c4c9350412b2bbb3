' Builds the form by calling CO_InitializeComponent in its constructor; loading the form does
' nothing further.
Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticMsg

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        CO_InitializeComponent()
    End Sub

    ''' <summary>
    ''' Wired to the form's Load event, but performs no work when it fires.
    ''' </summary>
    Private Sub CO_frmElasticMsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
End Namespace
