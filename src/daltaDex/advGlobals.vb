Namespace daltaDex

''' <summary>
''' Names shared by the extension window designer and the windows it builds.
''' </summary>
Public NotInheritable Class Constants
    ''' <summary>The ControlType of a drop-down field, also the name of its ComboBox in the field's panel.</summary>
    Public Const c_Combobox As String = "ComboBox"
End Class

''' <summary>
''' Prefixes of the tables that hold an extension window's data: clsWindow + window name, then
''' clsTab + tab caption for a tab's table.
''' </summary>
Public NotInheritable Class cGlobals
    Public Const clsWindow As String = "EW_"
    Public Const clsTab As String = "_TAB_"
End Class

Public NotInheritable Class objGlobals
    ''' <summary>The ControlName values of the designer's settings objects that aren't fields.</summary>
    Public NotInheritable Class sWindowType
        Public Const TabSettings As String = "TabSettings"
    End Class
End Class

''' <summary>Text boxes of a procedure's parameters, one class a SQL type.</summary>
Friend Class advShortTextBox
    Inherits advTextBox
End Class

Friend Class advNumericTextBox
    Inherits advTextBox
End Class

Friend Class advNumberTextBox
    Inherits advTextBox
End Class

Friend Class advCurrencyTextBox
    Inherits advTextBox
End Class

''' <summary>Date pickers of a procedure's date and date-time parameters.</summary>
Friend Class advDateTimeTextBox
    Inherits advDatePicker
End Class

Friend Class advDateTextBox
    Inherits advDatePicker
End Class

End Namespace
