' Stand-in for the hidden text and numbers that A's forms read (Control Desk update, Registration,
' SQL Execute): their data is not in the project. Nothing is decoded and no text stands in for a
' hidden entry: each string reads back as the marker of CO_advTitaniumGP_HiddenText.CO_Marker made
' from its own id, and each hidden number reads back as its own id, so distinct ids stay distinct.
Namespace A

    Friend NotInheritable Class CO_advEmbeddedResources
        Private Sub New()
        End Sub

        Public Shared Function EmbeddedResources(ByVal CO_iId As Integer) As String
            Return CO_advTitaniumGP_HiddenText.CF(CO_iId)
        End Function
    End Class

    Friend NotInheritable Class EncodedStrings
        Private Sub New()
        End Sub

        Public Shared Function Decode(ByVal CO_iId As Integer) As String
            Return CO_advTitaniumGP_HiddenText.CF(CO_iId)
        End Function
    End Class

    Friend NotInheritable Class EncodedNumbers
        Private Sub New()
        End Sub

        Public Shared Function Decode(ByVal CO_iId As Integer) As Integer
            Return CO_iId
        End Function
    End Class

    Friend NotInheritable Class StringTable
        Private Sub New()
        End Sub

        Public Shared Function [Get](ByVal CO_iId As Integer) As String
            Return CO_advTitaniumGP_HiddenText.CF(CO_iId)
        End Function

        Public Shared Function GetString(ByVal CO_iId As Integer) As String
            Return CO_advTitaniumGP_HiddenText.CF(CO_iId)
        End Function
    End Class

    Friend NotInheritable Class ConstantTable
        Private Sub New()
        End Sub

        Public Shared Function [Get](ByVal CO_iId As Integer) As Integer
            Return CO_iId
        End Function
    End Class

    Friend NotInheritable Class SY03500
        Private Sub New()
        End Sub

        Public Shared Function GetString() As String
            Return CO_advTitaniumGP_HiddenText.CO_Marker("SY03500")
        End Function
    End Class

End Namespace
