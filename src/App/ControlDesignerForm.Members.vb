Imports daltaDex

Namespace App
Partial Friend Class ControlDesignerForm

    ' Members that ControlDesignerForm's own parts call.

    ' The start of the bank-account query and the delimiter QueryValue appends to a format.
    Private ReadOnly gb_text_Select_All_From_Table As String = "SELECT * FROM "
    Private ReadOnly gb_fixed_format_value_delimiter As String = ""

    ''' <summary>
    ''' Moves one designer panel with the mouse: EnableDrag hooks its three handlers to the panel's
    ''' mouse events, and each hands on to the form's BeginDrag, ContinueDrag and EndDrag.
    ''' </summary>
    Friend Class PanelDragger
        Public Property Owner As ControlDesignerForm
        Public Property Panel As daltaDex.advPanel

        Public Sub HandleMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then Owner.BeginDrag(Panel)
        End Sub

        Public Sub HandleMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            Owner.ContinueDrag(Panel)
        End Sub

        Public Sub HandleMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            Owner.EndDrag(Panel)
        End Sub
    End Class

    ' A most-recently-used field and a master-record field are list fields like the combo field;
    ' the loader gives each its own list script afterwards.
    Private Function CreateMruField(Optional ByVal addLeft As Integer = 0, Optional ByVal addTop As Integer = 0, Optional ByVal advWidth As Integer = 0, Optional ByVal advHeight As Integer = 0) As advPanel
        Return CreateComboField(addLeft, addTop, advWidth, advHeight)
    End Function

    Private Function CreateMasterRecordField(Optional ByVal addLeft As Integer = 0, Optional ByVal addTop As Integer = 0, Optional ByVal advWidth As Integer = 0, Optional ByVal advHeight As Integer = 0) As advPanel
        Return CreateComboField(addLeft, addTop, advWidth, advHeight)
    End Function

    ''' <summary>
    ''' The name of the window being designed: as shown (display) or as its code name. Both come
    ''' from the same window name; the caller normalises the code form.
    ''' </summary>
    Private Function GetWindowName(ByVal windowName As String, ByVal display As Boolean) As Object
        If windowName Is Nothing Then Return ""
        If display Then Return windowName.Trim
        Return windowName.Trim.Replace(" ", "")
    End Function

    ' The tree's context menu: the first item loads the chosen window's fields, the second lays
    ' the fields out again.
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs)
        LoadControlConfiguration()
    End Sub

    Private Sub OnFormResize(ByVal sender As Object, ByVal e As EventArgs)
        ArrangePanels()
    End Sub
End Class
End Namespace
