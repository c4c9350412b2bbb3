' Maps designer data type names to SQL column type names, sets the demo tab control's width in
' three steps, removes the selected designer panel, and loads settings objects into the property
' grid. CO_aControlSelected holds the selected panel's name: DeleteControl reads it, removes the
' matching panels, then clears both the name and CO_propGrid. Each show-properties method builds a
' new settings object and assigns it to CO_propGrid. Every method swallows exceptions in an empty
' catch, so any change made before a failure is kept.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Application.VelveTiaGenerals.Functions
Imports daltaDex

Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Name of the selected designer panel. An empty value makes DeleteControl do nothing.
    ''' </summary>
    Dim CO_aControlSelected As String
    ''' <summary>
    ''' Compares the input with the CStr form of each CO_RDataTypes member and returns the matching
    ''' SQL type name. CO_dtInt16, CO_dtInt32 and CO_dtInt64 all give bigint. Percent, Quantity,
    ''' Single and Currency give decimal, and Boolean and Short give smallint. An unmatched input,
    ''' or an exception, returns the empty string set first.
    ''' </summary>
    Private Function CO_RDataType(ByVal sDataType As String) As String
        CO_RDataType = ""
        Try
            Select Case sDataType
                Case CStr(CO_RDataTypes.CO_dtByte) '"Byte"
                    CO_RDataType = CStr(CO_RDataTypes.tinyint) '"tinyint"
                Case CStr(CO_RDataTypes.CO_dtDBCSChar) '"Char"
                    CO_RDataType = CStr(CO_RDataTypes.nchar) '"nchar"
                Case CStr(CO_RDataTypes.CO_dtDBCSString) '"CoString"
                    CO_RDataType = CStr(CO_RDataTypes.nvarchar) '"nvarchar"
                Case CStr(CO_RDataTypes.CO_dtDate) '"Date"
                    CO_RDataType = CStr(CO_RDataTypes.date) '"date"
                Case CStr(CO_RDataTypes.CO_dtDateTime) '"Date Time"
                    CO_RDataType = CStr(CO_RDataTypes.datetime) '"datetime"
                Case CStr(CO_RDataTypes.CO_dtInt16) '"Int16"
                    CO_RDataType = CStr(CO_RDataTypes.bigint) '"bigint"
                Case CStr(CO_RDataTypes.CO_dtInt32) '"Int32"
                    CO_RDataType = CStr(CO_RDataTypes.bigint)
                Case CStr(CO_RDataTypes.CO_dtInt64) '"Int64"
                    CO_RDataType = CStr(CO_RDataTypes.bigint)
                Case CStr(CO_RDataTypes.CO_dtPercent) '"Percent"
                    CO_RDataType = CStr(CO_RDataTypes.decimal)
                Case CStr(CO_RDataTypes.CO_dtQuantity) '"Quantity"
                    CO_RDataType = CStr(CO_RDataTypes.decimal)
                Case CStr(CO_RDataTypes.CO_dtBoolean) '"Boolean"
                    CO_RDataType = CStr(CO_RDataTypes.smallint)
                Case CStr(CO_RDataTypes.CO_dtSingle) '"Single"
                    CO_RDataType = CStr(CO_RDataTypes.decimal)
                Case CStr(CO_RDataTypes.CO_dtShort)
                    CO_RDataType = CStr(CO_RDataTypes.smallint)
                Case CStr(CO_RDataTypes.CO_dtSmallBlob) '"Small Blob"
                    ' The two blob results are literals rather than CO_RDataTypes members.
                    CO_RDataType = "text"
                Case CStr(CO_RDataTypes.CO_dtLargeBlob) '"Large Blob"
                    CO_RDataType = "image"
                Case CStr(CO_RDataTypes.CO_dtStatusBar) '"Status Bar"
                    CO_RDataType = CStr(CO_RDataTypes.nvarchar)
                Case CStr(CO_RDataTypes.CO_dtCurrency) '"Currency"
                    CO_RDataType = CStr(CO_RDataTypes.decimal)
                Case CStr(CO_RDataTypes.CO_dtMemoString) '"Memo String"
                    CO_RDataType = CStr(CO_RDataTypes.nvarchar) '"nvarchar"
                Case CStr(CO_RDataTypes.CO_dtString) '"CoString"
                    CO_RDataType = CStr(CO_RDataTypes.nvarchar) '"nvarchar"
                Case CStr(CO_RDataTypes.CO_dtVariant) '"Variant"
                    CO_RDataType = CStr(CO_RDataTypes.sql_variant) ' "sql_variant"

            End Select
        Catch ex As Exception

        End Try
    End Function
    Private Sub CO_dgTable_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim m As Integer
        Try
            m = 1

        Catch ex As Exception

        End Try
    End Sub
    Private Sub CO_cmbTabImage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_cmbTabImage.SelectedIndexChanged
        Try

            ' The first tab page's ImageKey takes the selected item's text, and the refresh
            ' redraws the designer panel. With nothing selected, SelectedItem is Nothing, so
            ' ToString throws and the catch ignores it.
            CO_tabControlDemo.TabPages(0).ImageKey = CO_cmbTabImage.SelectedItem.ToString
            CO_panelDesigner.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clamps iSize into 1 to 3 and sets the demo width to 60, 110 or 160. For example, 7 is cut to
    ''' 3, giving 160, and 0 or -2 becomes 1, giving 60.
    ''' </summary>
    Private Sub CO_ChangeElasticSize(ByVal iSize As Integer)
        Try
            If iSize > 3 Then
                iSize = 3
            End If
            If iSize > 0 And iSize < 1 Then
                iSize = 1
            End If
            If iSize < 1 Then iSize = 1
            Select Case iSize
                Case 1 : CO_tabControlDemo.Width = 60
                Case 2 : CO_tabControlDemo.Width = 110
                Case 3
                    CO_tabControlDemo.Width = 160
            End Select
        Catch ex As Exception

        End Try
    End Sub
    Private Sub DeleteControl(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim aControl As Object
        Try
            If CO_aControlSelected <> "" Then
                ' Loops over an ArrayList copy of Controls so that Remove inside the loop doesn't
                ' change the collection being enumerated. Only controls whose exact runtime type
                ' is advPanel are checked. ControlName is late bound under Option Strict Off.
                ' Every panel whose name matches is removed, so duplicates all go.
                For Each aControl In New System.Collections.ArrayList(CO_panelDesigner.Controls)
                    If aControl.GetType Is GetType(advPanel) Then
                        If aControl.ControlName = CO_aControlSelected Then
                            CO_panelDesigner.Controls.Remove(aControl)
                        End If
                    End If
                Next
                ' Clearing the selection and the grid together keeps the grid from showing a panel
                ' that has just been deleted.
                CO_aControlSelected = ""

                CO_propGrid.SelectedObject = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates a new settings window object, sets its elastic size from the width of the tab page
    ''' keyed by sTabKey, and shows it in the property grid.
    ''' </summary>
    Private Sub CO_ShowPropertiesGPWindow(ByVal sTabKey As String)
        Dim aRibbonAppButtonsPropertiesWindow As CO_advTitaniumGP_AppSettings_GPWindow
        Dim aTabWidth As Integer
        Try
            aRibbonAppButtonsPropertiesWindow = New CO_advTitaniumGP_AppSettings_GPWindow


            ' sTabKey is a tab page key. An unknown key leaves the grid unchanged through the catch.
            aTabWidth = CO_tabControlDemo.TabPages(sTabKey).Width
            ' For example, a page 80 wide takes CO_ElasticSize_160_160 here, and one 60 or
            ' narrower takes CO_ElasticSize_60_60.
            If aTabWidth > 60 Then
                aRibbonAppButtonsPropertiesWindow.CO_ElasticWindowSize = CO_ElasticSize_160_160
            ElseIf aTabWidth > 110 Then
                aRibbonAppButtonsPropertiesWindow.CO_ElasticWindowSize = CO_ElasticSize_110_110
            Else
                aRibbonAppButtonsPropertiesWindow.CO_ElasticWindowSize = CO_ElasticSize_60_60
            End If
            aRibbonAppButtonsPropertiesWindow.CO_ElasticWindowSize = CO_tabControlDemo.TabPages(sTabKey).Width



            ' The grid receives the new object only if every earlier step succeeded.
            CO_propGrid.SelectedObject = aRibbonAppButtonsPropertiesWindow
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows a new AppSettings_ElasticWindow for a tab page in the property grid. ControlName is
    ''' always "CO_tabControl", whichever page is passed. A Nothing page throws on property access
    ''' and leaves the grid unchanged.
    ''' </summary>
    Private Sub ShowPropertiesTab(ByVal aControl As TabPage)

        Dim aNewCOElasticWindowGrid As AppSettings_ElasticWindow
        Try

            aNewCOElasticWindowGrid = New AppSettings_ElasticWindow
            aNewCOElasticWindowGrid.ControlName = "CO_tabControl"
            ' The description and TabName both come from the page passed in.
            aNewCOElasticWindowGrid.Description = aControl.ToolTipText
            aNewCOElasticWindowGrid.TabName = aControl.Text
            CO_propGrid.SelectedObject = aNewCOElasticWindowGrid
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
