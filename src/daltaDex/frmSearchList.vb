' When the form loads, it sets up the list as a borderless, headerless details view that allows
' one selected row at a time, and adds three columns. It then loads keyed images into the small
' icon list. Any exception during this setup is caught and reported to the user in a message box.
Namespace daltaDex
Partial Public Class frmSearchList

  Private Sub frmSearchList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Try
      ' A fixed tool window has a thin caption and cannot be resized by dragging.
      Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
      Me.lstSearchList.View = Windows.Forms.View.Details
      Me.lstSearchList.GridLines = True
      Me.lstSearchList.FullRowSelect = True
      ' The selected row stays highlighted even after focus moves elsewhere.
      Me.lstSearchList.HideSelection = False
      Me.lstSearchList.MultiSelect = False
      Me.lstSearchList.HeaderStyle = Windows.Forms.ColumnHeaderStyle.None
      Me.lstSearchList.BorderStyle = Windows.Forms.BorderStyle.None

      ' The first and third columns have zero width, so only the 205-pixel Description column is
      ' visible.
      lstSearchList.Columns.Add("", 0)
      Dim lstcolDescription As System.Windows.Forms.ColumnHeader = Me.lstSearchList.Columns.Add("Description", 205)
      Me.lstSearchList.Columns.Add("ID", 0)

      ' Each image is stored under a string key, so it can be found by that key rather than by its
      ' position in the list.
      SmallIconList.Images.Add("invoice_48.ICO", My.Resources.invoice_32)
      SmallIconList.Images.Add("Product.ICO", My.Resources.MenuCodeSml)
      SmallIconList.Images.Add("Voucher.ICO", My.Resources.stockage_48)
      SmallIconList.Images.Add("Transaction.ICO", My.Resources.shopping_basket_32)
      SmallIconList.Images.Add("ContactJournal.ICO", My.Resources.woman_256)
      SmallIconList.Images.Add("ContactPerson.ICO", My.Resources.client_male_light_32)
      SmallIconList.Images.Add("Opportunity.ICO", My.Resources.card_file_32)
      SmallIconList.Images.Add("Company.ICO", My.Resources.MasterSml)
      SmallIconList.Images.Add("Archive.ICO", My.Resources.folder_vectors_32)
      SmallIconList.Images.Add("SearchDB.ICO", My.Resources.database_2_48)
      SmallIconList.Images.Add("ProposedCase.ICO", My.Resources.iconTesting)

    Catch ex As Exception
      ' Settings already made before the failure stay in place.
      DexError()
    End Try
  End Sub

  ''' <summary>
  ''' The list's setup failed: the user is told so, and the list stays as far as it got.
  ''' </summary>
  Private Sub DexError()
    ' The dialog takes the form's own caption as its title.
    MessageBox.Show("The search list could not be set up.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
  End Sub

End Class
End Namespace
