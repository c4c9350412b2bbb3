' The hidden values that CO_advTitaniumGP_tgpReportGeneration reads: their data is not in the project, so nothing is
' decoded and no text stands in for them. Each hidden string reads back as the marker
' CO_advTitaniumGP_HiddenText.CO_Marker makes from its own name (distinct names stay distinct);
' each hidden number reads back as its own id. Names that state their value (line break, tab,
' comma, space, number words) hold that value.
Namespace A
    Partial Public Class CO_advTitaniumGP_tgpReportGeneration
        Private NotInheritable Class CO_tgpResources
            Public Shared Function CO_View_Resource(ByVal CO_iId As Integer) As String
                Return CO_advTitaniumGP_HiddenText.CO_Marker("CO_tgpResources.CO_View_Resource." & CO_iId)
            End Function
        End Class
    End Class
End Namespace
