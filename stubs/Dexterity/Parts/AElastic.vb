' Stand-in for the ERP host's .NET API (part of stubs/Dexterity): the members A's extension windows
' (tgpElasticWindows, frmElastic, frmElasticDesigner, frmProperties, frmScan ...) use that the rest of
' the stand-in does not hold.
Namespace Microsoft.Dexterity.Applications

    Partial Public NotInheritable Class Dynamics

        ' The names of the host's window events that the add-in compares an event's name with.
        Partial Public NotInheritable Class Constants
            Private Sub New()
            End Sub

            Public Const tnKeyWinDwnOkButton As String = "OK Button"
        End Class

    End Class

    ' The ids of the Sales Transaction Entry form's objects, as the host numbers them.
    Partial Public NotInheritable Class ConstantsSopTransactionEntry
        Private Sub New()
        End Sub

        Public Const tkTbInternalControl As Integer = 1
    End Class

End Namespace
