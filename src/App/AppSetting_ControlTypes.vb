Namespace App
    ''' <summary>
    ''' The ControlType values that ControlDesignerForm's field builders write on a field's panel, read
    ''' back by ShowPropertiesBox to pick the settings object shown in the property grid.
    ''' </summary>
    Friend NotInheritable Class AppSetting_ControlTypes
        Private Sub New()
        End Sub

        Friend Shared ReadOnly Textbox As String = StringTable.ReadString(3935760)
        Friend Shared ReadOnly NumericBox As String = StringTable.ReadString(3935775)
        Friend Shared ReadOnly Checkbox As String = StringTable.ReadString(3935796)
        Friend Shared ReadOnly PictureBox As String = StringTable.ReadString(822132)
        Friend Const Combobox As String = "NumberTextBox"
        Friend Const Comments As String = "TextArea"
        Friend Const Label As String = "Label"
        Friend Const DateBox As String = "DTP"
        Friend Const FilesBox As String = "Files"
        Friend Const Grid As String = "arrow"
        Friend Const Lookup As String = "checklist"
        Friend Const TreeView As String = "tree"
    End Class

    ''' <summary>Source names ControlDesignerForm gives its messages and session-log lines.</summary>
    Friend NotInheritable Class DesignerTypes
        Private Sub New()
        End Sub

        Friend Const FeatureDesinger As String = "FeatureDesinger"
    End Class

    ''' <summary>Message kinds ControlDesignerForm passes to DictionaryAddIn.ShowMessage.</summary>
    Friend NotInheritable Class InformationTypes
        Private Sub New()
        End Sub

        Friend Const ScreenElements As String = "ScreenElements"
    End Class
End Namespace
