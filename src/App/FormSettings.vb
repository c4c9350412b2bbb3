Namespace App
''' <summary>
''' A plain holder for screen settings. Unset strings and objects are Nothing, Booleans are False
''' and numbers are 0.
''' </summary>
Friend Class FormSettings

    Property Title() As String
    Property Subtitle() As String
    Property Footer() As String

    Property Tag() As Object
    Property DataSource() As Object

    Property SmartList() As Microsoft.Dexterity.Applications.SmartList.SmartListForms

    Property ElasticForm() As daltaDex.frmElastic


    ''' <summary>
    ''' These handlers are properties, not events. Assigning one replaces any earlier handler
    ''' instead of adding to it.
    ''' </summary>
    Property Opened() As System.EventHandler
    Property Closed() As System.EventHandler
    Property Saving() As System.EventHandler
    Property Saved() As System.EventHandler


    Property Caption() As String
    Property Description() As String
    Property HelpText() As String
    Property Category() As String
    Property Owner() As String
    Property Reference() As String

    Property IsVisible() As Boolean
    Property IsEnabled() As Boolean
    Property IsReadOnly() As Boolean
    Property IsRequired() As Boolean

    Property MaxLength() As Integer

    Property IsSearchable() As Boolean
    Property IsSortable() As Boolean
    Property IsFiltered() As Boolean
    Property IsExportable() As Boolean
    Property IsPrintable() As Boolean
    Property IsHidden() As Boolean

    Property Format() As String
    Property Pattern() As String
    Property IsDefault() As Boolean

    Property Label() As String
    Property Position() As Integer
    Property Tooltip() As String
    Property IsPinned() As Boolean
    Property Prefix() As String
    Property Suffix() As String
    Property Script() As String

    Property Command() As String

    Property IsActive() As Boolean
    Property IsLocked() As Boolean
    Property IsDirty() As Boolean

    Property Rank() As Integer

    Property IsCached() As Boolean

End Class
End Namespace
