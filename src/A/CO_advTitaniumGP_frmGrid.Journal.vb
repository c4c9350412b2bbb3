' Loads the journal lines that have no reconciliation number from the table named by the caller
' into CO_dGrid, showing each stored row twice. The first copy is as recorded, with "-1" added to
' the journal entry. The second swaps debit and credit, with "-2" added. The SQL is built as text,
' and CO_CurrencyCode decides which currency or credit-card columns fill the C/R pair. After
' binding, columns are styled by position, so the grid layout depends on the SELECT's column
' order. Timing marks go to CO_sLog, and failures appear in a message box.
Namespace A
	Partial Class CO_advTitaniumGP_frmGrid
		Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub CO_GetJournal(ByVal e As String)

      Try

        Dim myBindingSource As New BindingSource

        Try

          ' The name is wrapped in brackets and each "]" is doubled, so "a]b" becomes "[a]]b]" and
          ' a bracket inside the name cannot close the identifier early.
          Dim sTable As String = "[" & Replace(e, "]", "]]") & "]"

          Dim sMySQL As String
          sMySQL = "SELECT 0 as CO_mSelect, CO_IDPK, CO_Date, CO_Description, CO_Account, "
          sMySQL = sMySQL & "CO_TransacAmountDB DB, CO_TransacAmountCR CR, CO_AtDate, CO_JournalEntry+'-1' as CO_JournalEntry, "
          ' A CO_CurrencyCode of 2 puts CO_CreditCardDB under the CR alias, 3 puts CO_CreditCardCR
          ' there, and any other value uses CO_CurrencyCR.
          sMySQL = sMySQL & "CO_Currency, " & IIf(CO_CurrencyCode = 2, "CO_CreditCardDB", IIf(CO_CurrencyCode = 3, "CO_CreditCardCR", "CO_CurrencyCR")) & " as 'CO_C/R_CR', "
          sMySQL = sMySQL & IIf(CO_CurrencyCode = 2, "CO_CreditCardCR", IIf(CO_CurrencyCode = 3, "CO_CreditCardDB", "CO_CurrencyDB")) & " as 'CO_C/R_DB', "
          sMySQL = sMySQL & "CO_IDPKLine "
          sMySQL = sMySQL & "FROM dbo." & sTable
          ' NULL and empty reconciliation numbers both count as unreconciled.
          sMySQL = sMySQL & " WHERE (ISNULL(CO_ReconciliationNumber, '') = '') "
          sMySQL = sMySQL & "UNION ALL "
          sMySQL = sMySQL & "SELECT 0 as CO_mSelect, CO_IDPK, CO_Date, RTRIM(CO_Description) as CO_Description, CO_Account, "
          sMySQL = sMySQL & "CO_TransacAmountCR DB, CO_TransacAmountDB CR, CO_AtDate, CO_JournalEntry+'-2' as CO_JournalEntry, "
          ' This second half swaps the C/R aliases as well as the amounts, so each mirrored row
          ' reads the reverse of its original.
          sMySQL = sMySQL & "CO_Currency, " & IIf(CO_CurrencyCode = 2, "CO_CreditCardDB", IIf(CO_CurrencyCode = 3, "CO_CreditCardCR", "CO_CurrencyCR")) & " as 'CO_C/R_DB', "
          sMySQL = sMySQL & IIf(CO_CurrencyCode = 2, "CO_CreditCardCR", IIf(CO_CurrencyCode = 3, "CO_CreditCardDB", "CO_CurrencyDB")) & " as 'CO_C/R_CR', "
          sMySQL = sMySQL & "CO_IDPKLine "
          sMySQL = sMySQL & "FROM dbo." & sTable
          sMySQL = sMySQL & " WHERE (ISNULL(CO_ReconciliationNumber, '') = '') "
          ' This ORDER BY sorts the whole UNION, so each "-1" row and its "-2" mirror come out
          ' interleaved by date and then CO_IDPK.
          sMySQL = sMySQL & " ORDER BY CO_Date "
          sMySQL = sMySQL & ", CO_IDPK "

          ' The log is cleared, so it only holds marks from the latest load.
          CO_sLog = ""
          CO_sLog = CO_sLog & "GrId.CO_GetJournal." & "1 - " & Now.TimeOfDay.ToString & vbCrLf

          Me.CO_dGrid.DataSource = myBindingSource
          myBindingSource.DataSource = CO_GetData(sMySQL)

          CO_sLog = CO_sLog & "GrId.CO_GetJournal." & "2 - " & Now.TimeOfDay.ToString & vbCrLf

          ' These column indexes follow the column order of the bound result; reordering the
          ' SELECT moves the styling onto other columns.
          Me.CO_dGrid.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
          Me.CO_dGrid.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
          Me.CO_dGrid.Columns(13).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

          Me.CO_dGrid.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
          Me.CO_dGrid.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
          Me.CO_dGrid.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

          Me.CO_dGrid.Columns(11).DefaultCellStyle.Format = "N2"
          Me.CO_dGrid.Columns(12).DefaultCellStyle.Format = "N2"
          Me.CO_dGrid.Columns(13).DefaultCellStyle.Format = "d2"

          CO_sLog = CO_sLog & "GrId.CO_GetJournal." & "3 - " & Now.TimeOfDay.ToString & vbCrLf

          Me.CO_dGrid.Columns(7).ReadOnly = True
          Me.CO_dGrid.Columns(10).ReadOnly = True

          ' Auto-sizing only runs when rows exist.
          If Me.CO_dGrid.RowCount > 0 Then
            Me.CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
          End If

          CO_sLog = CO_sLog & "GrId.CO_GetJournal." & "4 - " & Now.TimeOfDay.ToString & vbCrLf

          ' These fixed widths are set after auto-sizing, so they override it.
          Me.CO_dGrid.Columns(0).Width = 50
          Me.CO_dGrid.ColumnHeadersHeight = 40

          For i As Int32 = 8 To 10
            Me.CO_dGrid.Columns(i).Width = Me.CO_dGrid.Columns(i).Width + 10
          Next

          Me.CO_dGrid.Columns(11).Width = 95
          Me.CO_dGrid.Columns(12).Width = 95

          Dim iFocus As Boolean

          iFocus = Me.CO_dGrid.Focus

          CO_sLog = CO_sLog & "GrId.CO_GetJournal." & "5 - " & Now.TimeOfDay.ToString & vbCrLf

        Catch ex As Exception

          Dim x As DialogResult

          x = MessageBox.Show(ex.Message, "GrId - Journal", MessageBoxButtons.OK, MessageBoxIcon.Error)

          ' The error has already been shown, so the method returns without rethrowing it.
          Exit Sub

        End Try

      Catch ex As Exception

        Throw

      End Try

    End Sub

  End Class

End Namespace
