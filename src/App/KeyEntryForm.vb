' Collects pasted text for an import or export job chosen by the caller, then passes it to a
' shared handler. The caller sets Action (and optionally KeyValue) before showing the form. On
' load, Action decides the caption of the paste button. Clicking that button stores the pasted
' text in DictionaryAddIn.PasteData, runs the ClickHandlers routine for that Action, and then
' closes the form.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Shell
Imports TenTec.Windows.iGridLib

Namespace App
Friend Class KeyEntryForm
    Friend ResultTable As DataTable
    ''' <summary>
    ''' Set by the caller before the form is shown, because both Load and the paste click branch on
    ''' it.
    ''' </summary>
    Friend Action As String
    ''' <summary>
    ''' Defaults to an empty string, so Load puts "" rather than Nothing into txtKey when the caller
    ''' sets no key.
    ''' </summary>
    Friend KeyValue As String = ""
    Friend PendingText As String = ""

    Private Sub KeyEntryForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The width is fixed before the caption is chosen, so longer captions must fit in 102
        ' pixels.
        btnPaste.Width = 102

        txtKey.Text = KeyValue

        ' An Action that matches no case keeps the button's designer caption.
        Select Case Action
            Case "SYSTPAY"
                btnPaste.Text = "&Open SystemsPay Web"
            Case "SPAY"
                btnPaste.Text = "&Open Simplepay Web"
            Case "PAYFAST"
                btnPaste.Text = "&Open PayFast Web"
            Case "SAGEEPAY"
                btnPaste.Text = "&Open Sage Pay Web"
            Case "PAYSTACK"
                btnPaste.Text = "&Open Paystack Web"
            Case "YOCO"
                btnPaste.Text = "&Open Yoco Web"
            Case "ELIDAPOS"
                btnPaste.Text = "&Open Elida POS Web"
            Case "POPIA"
                btnPaste.Text = "&POPIA DPA and PAIA"
            Case "DEBIT_VISUALTEC"
                btnPaste.Text = "&VisualTec Web"
            Case "ICAAD"
                btnPaste.Text = "&ICAAD dyna-Med"
            Case "ECENTRIC"
                btnPaste.Text = "&ECENTRIC Web"
            Case "DEBIT_BONITUM"
                btnPaste.Text = "&Debit Order Web"
            Case "NEDSECURE"
                btnPaste.Text = "&NEDSecure Web"
            Case "EBIZ"
                btnPaste.Text = "&ebizcharge.com"
        End Select
    End Sub

    ''' <summary>
    ''' This button and Cancel only close the form, leaving PasteData unchanged.
    ''' </summary>
    Private Sub btnTryAgain_Click(sender As Object, e As EventArgs) Handles btnTryAgain.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPaste_Click(sender As Object, e As EventArgs) Handles btnPaste.Click


        ' This is assigned before the dispatch so the chosen handler can read the pasted text from
        ' the shared field.
        DictionaryAddIn.PasteData = txtPasteData.Text

        ' An Action with no matching case calls no handler, but the form still closes below.
        Select Case Action
            Case "SYSTPAY"
                ClickHandlers.ImportRows()
            Case "SPAY"
                ClickHandlers.ImportJournal(sender, e)
            Case "PAYFAST"
                ClickHandlers.ImportInventoryTransaction(sender, e)
            Case "SAGEEPAY"
                ClickHandlers.ImportSiteTransfer(sender, e)
            Case "PAYSTACK"
                ClickHandlers.ImportPages(sender, e)
            Case "YOCO"
                ClickHandlers.OnExportClick2(sender, e)
            Case "ELIDAPOS"
                ClickHandlers.ExportDataToSql(sender, e)
            Case "POPIA"
                ClickHandlers.OnImportClick(sender, e)
            Case "DEBIT_VISUALTEC"
                ClickHandlers.HandleExportClick(sender, e)
            Case "ICAAD"
                ClickHandlers.HandleImportClick(sender, e)
            Case "ECENTRIC"
                ClickHandlers.ImportPayablesVouchers(sender, e)
            Case "DEBIT_BONITUM"
                ClickHandlers.ImportDocumentDistributions(sender, e)
            Case "NEDSECURE"
                ClickHandlers.ImportClick(sender, e)
        End Select
        Me.Close()
    End Sub


End Class
End Namespace
