Namespace A
Partial Public Class CO_advTitaniumGP_tgpReportGeneration
    
    ''' <summary>
    ''' Marked as non-user code, so the debugger steps over this constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        'DO NOT REMOVE OR MODIFY THE SUB NEW
    End Sub
    
End Class
End Namespace
