' Stand-in for the add-in's licence object, which the first commit uses and does not hold. The
' licence format and its keys are not in the project, so this object decodes no licence: every
' key or licence text it is given reads as not valid, no feature or module is licensed, no field
' or date can be read from it, and its status never is the good state (LicenseStatus 0). The
' licence checks that use it stay in force.
Namespace App

    Friend Class AddInSettings

        ' What the callers hand in, kept as given (the key, the licence text, the product).
        Public Property Title As String = ""
        Public Property Description As String = ""
        Public Property LicenseKey As String = ""
        Public Property ProductKey As String = ""
        Public Property ProductId As String = ""
        Public Property ProductName As String = ""
        Public Property VersionNumber As String = ""
        Public Property SourceText As String = ""
        Public Property ItemNumber As String = ""
        Public Property Kind As DictionaryAddIn.RecordKind
        Public Property Section_License As String = ""
        Public Property cCCFGSerials As String = ""
        Public Property StatusText As String = ""

        ' What a decoded licence would say: nothing, since none is decoded.
        Public ReadOnly Property Key As String = ""
        Public ReadOnly Property Exists As Boolean = False
        Public ReadOnly Property DecodedText As String = ""
        Public ReadOnly Property RawData As String = ""
        Public ReadOnly Property LicenseText As String = ""
        Public ReadOnly Property FieldList As String = ""
        Public ReadOnly Property CommentText As String = ""
        Public ReadOnly Property IssueDate As Date = Date.MinValue
        Public ReadOnly Property ExpiryDate As Date = Date.MinValue
        Public ReadOnly Property DueDate As Date = Date.MinValue
        Public ReadOnly Property LicenseType As Integer = 0
        Public ReadOnly Property InstallType As Integer = 0
        Public ReadOnly Property iCCFGSerialType As cEnums.SerialType = cEnums.SerialType.None

        ''' <summary>No licence is read, so the status is none of LicenseStatus's states.</summary>
        Public ReadOnly Property Status As Integer = -1

        Public Function Validate() As Boolean
            Return False
        End Function

        Public Function ActivateKey(ByVal ParamArray args() As Object) As Boolean
            Return False
        End Function

        Public Function IsTrial() As Boolean
            Return False
        End Function

        Public Function HasFeature(ByVal feature As Integer) As Boolean
            Return False
        End Function

        Public Function GetModuleStatus(ByVal moduleNumber As Integer) As Boolean
            Return False
        End Function

        Public Function GetValue(ByVal name As String, ByVal separator As String) As String
            Return Nothing
        End Function

        Public Function GetField(ByVal name As String, ByVal separator As String) As String
            Return Nothing
        End Function

        Public Function GetCommentArgument(ByVal name As String, ByVal separator As String) As String
            Return Nothing
        End Function

        Public Function GetLastError() As String
            Return "No licence could be read."
        End Function

        Public Sub Release()
        End Sub

    End Class

    ''' <summary>The kinds of serial a licence text can carry (AddInSettings.iCCFGSerialType).</summary>
    Friend NotInheritable Class cEnums
        Private Sub New()
        End Sub

        Friend Enum SerialType
            None = 0
            CSNVal = 1
        End Enum
    End Class

End Namespace
