' Part of the host API stand-in (see Dexterity.vbproj): the members App-core's files use that the common part lacks.
Namespace Microsoft.Dexterity.Bridge

    ''' <summary>A list field (drop-down or list box) whose value is the position of the chosen item.</summary>
    Partial Public Class SingleSelectList(Of T)
        Inherits FieldReadWrite(Of T)

        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
    End Class

End Namespace
