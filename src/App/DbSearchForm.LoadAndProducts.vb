' Prepares the database search form when it loads and fills its product list. The load handler
' resets the grid and the search-type checkboxes, and enables the execute and create-view buttons
' only under the add-in's admin bypass. It then reads one search-table setting over the add-in's
' shared connection to decide whether to load tables and show the grid. Afterwards it binds
' products to lstProducts and wires Ctrl+C copying on both grids, and OnProductsRequested reruns
' the product load.
Imports GPTableFields = Microsoft.Dexterity.Applications.GPTableFields
Imports TenTec.Windows.iGridLib
Imports System.Data.SqlClient
Namespace App
Partial Class DbSearchForm
    Inherits System.Windows.Forms.Form

#Disable Warning IDE0044 ' Add readonly modifier
#Enable Warning IDE0044 ' Add readonly modifier

    ''' <summary>
    ''' Runs once when the form loads. Every step sits in one Try, so an exception at any step
    ''' skips all the steps after it, including the product list and the Ctrl+C handler, and its
    ''' message is shown.
    ''' </summary>
    Private Sub RefreshGridData(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim cmd As New SqlCommand

            Timer1.Stop()


            ' The connection must be ready before the query below, which runs on
            ' DictionaryAddIn.Connection.
            DictionaryAddIn.EnsureConnected(False)
            IGridTGPResources.ReadOnly = True
            IGridTGPResources.Header.Height = 65

            ' Only the tables option starts checked.
            chkAll.Checked = False
            chkTables.Checked = True
            chkTableFields.Checked = False
            chkForms.Checked = False
            chkFormFields.Checked = False
            chkValues.Checked = False


            Call ShowPanel(StringTable.ReadString(807575))

            ShowInitializePanel()

            If DictionaryAddIn.IsAdminBypass = True Then
                ' Case Else matches every Tag value, so under admin bypass both buttons are
                ' enabled whatever Tag holds.
                Select Case Me.Tag
                    Case Else
                        btnExecSelect.Enabled = True
                        btnCreateView.Enabled = True
                End Select
            Else
                btnExecSelect.Enabled = False
                btnCreateView.Enabled = False
            End If


            cmd.CommandText = "SELECT MasterSearch FROM TGP_Tool_SearchTables WHERE RowID=@RowID "
            ' The row is keyed by DictionaryAddIn.ServerName2, so each server value reads its own
            ' MasterSearch setting.
            cmd.Parameters.AddWithValue("@RowID", DictionaryAddIn.ServerName2)
            cmd.Connection = DictionaryAddIn.Connection
            Dim reader As SqlDataReader

            reader = cmd.ExecuteReader()
            Try
            Dim read As Boolean = reader.Read()
            If reader.HasRows = True Then
                ' Tables load, with preview on, only when the first row's first column equals
                ' "False"; with no row or another value, ShowGridPanel is never reached.
                If reader.Item(0) = "False" Then
                    _isPreviewEnabled = True
                    LoadTables()
                    ' _isDirty is read after LoadTables has run.
                    If _isDirty = False Then
                        ShowGridPanel()
                    End If
                End If
            End If
            Finally
                ' Closing in Finally frees the shared connection, since a SqlConnection without
                ' MARS refuses new commands while a reader is open.
                reader.Close()
            End Try

            LoadProducts()


            ' _resourcesGridClipboard is Shared, so a later form instance replaces this helper.
            _resourcesGridClipboard = New ClipboardHelper(IGridTGPResources)

            AddHandler IGridTGPResources.KeyDown, AddressOf OnGridKeyDown
            _resultsGridClipboard = New ClipboardHelper(IGridResults)
            AddHandler IGridResults.KeyDown, AddressOf OnCopyKeyDown

            txtSearchGrid.Enabled = True
            picSearch.Enabled = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Shared Sub OnGridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim grid As iGrid = CType(sender, iGrid)
        If e.KeyCode = Keys.C Then
            ' Modifiers must equal Control exactly, so Ctrl+Shift+C copies nothing.
            If e.Modifiers = Keys.Control Then
                ' The helper is built from whichever grid raised the event, which lets one Shared
                ' handler serve any grid.
                Dim helper As New ClipboardHelper(grid)
                helper.CopySelectedCellsToClipboard()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Ctrl+C rule as OnGridKeyDown, for the results grid.
    ''' </summary>
    Private Shared Sub OnCopyKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim grid As iGrid = CType(sender, iGrid)
        If e.KeyCode = Keys.C Then
            If e.Modifiers = Keys.Control Then
                Dim helper As New ClipboardHelper(grid)
                helper.CopySelectedCellsToClipboard()
            End If
        End If
    End Sub
    Private Sub OnProductsRequested(ByVal sender As Object, ByVal e As EventArgs)
        LoadProducts()
    End Sub
    Private Sub LoadProducts()
        lstProducts.Items.Clear()

        Try
            Dim objDataset As GPViews.Datasets.ProductDataset
            ' The handler's product list is emptied before GetProducts is called.
            GPTableFields.Products.productsParamHandler.Products.Clear()

            objDataset = GPTableFields.Products.GetProducts()
            ' Only the dataset's first table is bound; the list shows Database_Name and gives
            ' cnt_id as SelectedValue.
            lstProducts.DataSource = objDataset.Tables(0)
            lstProducts.ValueMember = "cnt_id"
            lstProducts.DisplayMember = "Database_Name"

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
End Namespace
