' Drives a Windows Forms screen that loads document lines from SQL Server into a grid and sends
' one filled-in text label per copy to a printer. Load fills the three document pickers, adds the
' Printed and Labels columns, and can jump straight to a document named on the command line.
' ManageLabels runs the query for the chosen source and binds dgvLabels; btnPrintLabel_Click
' passes each checked row to PrintLabel, which fills the placeholders of a label template file. A
' second tab saves per-form print settings through LookupHandlers and lists the result columns of
' a query. Every query shares the SqlCmd and SSQLRdr fields on DictionaryAddIn.Connection, so each
' reader is closed before the next query runs.
Imports System.Data.SqlClient
Imports App

Namespace daltaDex
Public Class frmLabelPrinting

    ''' <summary>
    ''' Shared by every query method; each method replaces it with a new command, or points it at
    ''' new text, before executing.
    ''' </summary>
    Dim SqlCmd As SqlCommand
    ''' <summary>
    ''' Holds the single open reader. SqlClient allows only one open reader per connection unless
    ''' multiple active result sets are enabled, so every method closes it before another query runs
    ''' on DictionaryAddIn.Connection.
    ''' </summary>
    Dim SSQLRdr As SqlDataReader
    ''' <summary>
    ''' The last command-line argument that contains "TAGS:", or empty when none does; Load uses it
    ''' to preselect a document.
    ''' </summary>
    Dim tagsArgument As String = ""
    ''' <summary>
    ''' Receiving label rows: receipt lines from POP10310 and from POP30310, stacked with UNION ALL
    ''' so duplicates are kept, each left-joined to its lot rows by receipt number and receipt line.
    ''' A line with no lot row still appears, with SerLotNumber '' and Quantity 0. A missing or
    ''' 1900-01-01 expiration shows as 'N/A'; any other date shows as day, short English month name
    ''' and four-digit year.
    ''' </summary>
    Const ReceiveCreateARSql As String = "SELECT PONumber, RTRIM(RLine.POPRCTNM) DocumentNo, RTRIM(RLine.ITEMNMBR) ItemNo, " &
        "RTRIM(ITEMDESC) Description, UOFM, " &
        "Coalesce(SERLTNUM , '') SerLotNumber, " &
        "Iif(Coalesce(Lot.EXPNDATE,'1900-01-01')='1900-01-01','N/A', " &
        "FORMAT(Coalesce(Lot.EXPNDATE,'1900-01-01') , 'dd MMM yyyy', 'en-US' )) ExpirationDate," &
        " Coalesce(Lot.SERLTQTY, 0) Quantity" & vbCrLf &
                  " FROM POP10310 RLine" & vbCrLf &
                  "                LEFT JOIN POP10330 Lot ON RLine.POPRCTNM = Lot.POPRCTNM AND RLine.RCPTLNNM = Lot.RCPTLNNM " & vbCrLf &
                  " WHERE RLine.POPRCTNM = @DocumentNo " & vbCrLf &
                  " UNION ALL " & vbCrLf &
                  "SELECT PONUMBER, RTRIM(RLine.POPRCTNM) DocumentNo, RTRIM(RLine.ITEMNMBR) ItemNo, " &
        "RTRIM(ITEMDESC) Description, UOFM, " &
        "Coalesce(SERLTNUM , '') SerLotNumber, " &
        "Iif(Coalesce(Lot.EXPNDATE,'1900-01-01')='1900-01-01','N/A', " &
        "FORMAT(Coalesce(Lot.EXPNDATE,'1900-01-01') , 'dd MMM yyyy', " &
        "'en-US' )) ExpirationDate," &
        " Coalesce(Lot.SERLTQTY, 0) Quantity" & vbCrLf &
                  " FROM POP30310 RLine" & vbCrLf &
                  "                LEFT JOIN POP30330 Lot ON RLine.POPRCTNM = Lot.POPRCTNM AND RLine.RCPTLNNM = Lot.RCPTLNNM " & vbCrLf &
                  " WHERE RLine.POPRCTNM = @DocumentNo " & vbCrLf
    Const ItemTransactionSql As String = ""
    Const PurchaseReturnSql As String = ""
    Const ReceivingsEntrySql As String = ""
    Const PurchaseInvoiceSql As String = ""

    Private Sub frmLabelPrinting_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Try
            Dim Sql As String

            ' Printer and label file come from the stored "printername" and "Labelfile" settings
            ' in the "Printing" group. The text boxes only mirror them; printing reads the
            ' dialog's printer name and the label file text box.
            PrintDialog1.PrinterSettings.PrinterName = LookupHandlers.LookupValue2("printername", "Printing", "", "", False, False)
            txtPrinter.Text = PrintDialog1.PrinterSettings.PrinterName

            OpenFileDialog1.FileName = LookupHandlers.LookupValue2("Labelfile", "Printing", "", "", False, False)
            txtLabelFile.Text = OpenFileDialog1.FileName

            ' Runs before the pickers are filled, so only the input for the checked source is
            ' enabled and the grid starts empty.
            ClearSelection()

            ' The connection must be open before the three picker queries. Each reader below is
            ' closed before the next ExecuteReader because all of them share this connection.
            DictionaryAddIn.EnsureConnected(False)
            SqlCmd = New SqlCommand

            ' Receipt numbers from both receipt header tables; UNION lists a number only once even
            ' when both tables hold it.
            Sql = "SELECT RCPTNMBR"
            Sql = Sql & " FROM POP30100"
            Sql = Sql & " UNION "
            Sql = Sql & "SELECT RCPTNMBR"
            Sql = Sql & " FROM POP10300"
            SqlCmd.CommandText = Sql
            SqlCmd.Connection = DictionaryAddIn.Connection
            SSQLRdr = SqlCmd.ExecuteReader
            Do While SSQLRdr.Read
                cmbReceivingTransaction.Items.Add(SSQLRdr("RCPTNMBR"))
            Loop
            SSQLRdr.Close()

            ' Only documents with IVDOCTYP = 1 are listed, taken from both tables.
            Sql = "SELECT DOCNUMBR"
            Sql = Sql & " FROM IV30200"
            Sql = Sql & " WHERE IVDOCTYP = 1" & vbCrLf
            Sql = Sql & " UNION "
            Sql = Sql & "SELECT DOCNUMBR"
            Sql = Sql & " FROM IV10000"
            Sql = Sql & " WHERE IVDOCTYP = 1" & vbCrLf
            SqlCmd.CommandText = Sql
            SqlCmd.Connection = DictionaryAddIn.Connection
            SSQLRdr = SqlCmd.ExecuteReader
            Do While SSQLRdr.Read
                cmbInvTransaction.Items.Add(SSQLRdr("DOCNUMBR"))
            Loop
            SSQLRdr.Close()
            Sql = "SELECT BMCTRLNO"
            Sql = Sql & " FROM BM104000"
            SqlCmd.CommandText = Sql
            SqlCmd.Connection = DictionaryAddIn.Connection
            SSQLRdr = SqlCmd.ExecuteReader
            Do While SSQLRdr.Read
                cmbAssembly.Items.Add(SSQLRdr("BMCTRLNO"))
            Loop
            SSQLRdr.Close()

            ' Labels is inserted at index 0 and then Printed is inserted at index 0, so Printed
            ' ends up in cell 0 and Labels in cell 1, ahead of the query columns. ManageLabels and
            ' the mark, unmark and print buttons address them by these positions.
            Dim col As DataGridViewTextBoxColumn
            col = New DataGridViewTextBoxColumn()
            col.Name = "Labels"
            col.HeaderText = "Labels to Print"
            col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            dgvLabels.Columns.Insert(0, col)

            Dim colChecked As DataGridViewCheckBoxColumn
            colChecked = New DataGridViewCheckBoxColumn()
            colChecked.Name = "Printed"
            colChecked.HeaderText = "Printed"

            dgvLabels.Columns.Insert(0, colChecked)

            ' GetCommandLineArgs includes the program path as its first element. A later matching
            ' argument replaces an earlier one.
            Dim commandLine As String() = System.Environment.GetCommandLineArgs()
            For Each command As String In commandLine

                If command.Contains("TAGS:") Then
                    tagsArgument = command
                End If
            Next

            ' The chosen argument contains "TAGS:", so it has at least five characters and
            ' Substring(0, 4) cannot throw. Its first four characters pick the source, and the
            ' text after them goes into the picker and into ManageLabels.
            If Not (tagsArgument = "") Then
                If tagsArgument.Substring(0, 4) = "RCV=" Then
                    ' The radio button is checked before the picker text is set, because checking
                    ' it raises CheckedChanged and ClearSelection blanks the pickers.
                    rdReceiving.Checked = True
                    cmbReceivingTransaction.Text = tagsArgument.Substring(4)
                    ManageLabels("Receiving", cmbReceivingTransaction.Text)

                End If
                If tagsArgument.Substring(0, 4) = "INV=" Then
                    rdItemTransaction.Checked = True
                    cmbInvTransaction.Text = tagsArgument.Substring(4)
                    ManageLabels("ItemTransaction", cmbInvTransaction.Text)
                End If
                If tagsArgument.Substring(0, 4) = "AMB=" Then
                    rdAssembly.Checked = True
                    cmbAssembly.Text = tagsArgument.Substring(4)
                    ManageLabels("Assembly", cmbAssembly.Text)
                End If
            End If

            ' The config grid columns are built last. A failure anywhere above skips this step and
            ' shows the error together with the full command line.
            GPFormsConfig()
        Catch ex As Exception
            Dim dr As DialogResult = MessageBox.Show(ex.Message & vbCrLf & String.Join(" ", System.Environment.GetCommandLineArgs()), "TAGS - Label Printing")
        End Try


    End Sub

    ''' <summary>
    ''' One handler serves all four radio buttons. A switch raises CheckedChanged on both the button
    ''' losing the check and the one gaining it, so ClearSelection runs twice and ends with the
    ''' newly checked source enabled.
    ''' </summary>
    Private Sub rdReceiving_CheckedChanged(sender As Object, e As EventArgs) Handles rdReceiving.CheckedChanged, rdItemTransaction.CheckedChanged, rdAssembly.CheckedChanged, rdScript.CheckedChanged
        ClearSelection()
    End Sub

#Region "Procedures - GridView"
    ''' <summary>
    ''' labelSource picks the query; for "CustomScript", DocNumber holds the SQL text itself. Any
    ''' other value leaves the command text empty, and ExecuteReader throws into the catch below.
    ''' </summary>
    Private Sub ManageLabels(labelSource As String, DocNumber As String)
        Try
            Dim Sqlstr As String = ""
            ' Leading and trailing spaces are removed before the value is bound, or before it is
            ' run when it is a custom script.
            DocNumber = DocNumber.Trim
            If labelSource = "Receiving" Then
                Sqlstr = ReceiveCreateARSql
            End If
            If labelSource = "ItemTransaction" Then
                ' Inventory rows from IV30200 and IV10000, each left-joined to lot rows by
                ' document number only; UNION drops rows that are identical across the two halves.
                ' Only the second half limits IVDOCTYP to 1, and it shows 'N/A' rather than '' for
                ' a missing lot number.
                Sqlstr = Sqlstr & "SELECT IVLINE.DOCNUMBR , " &
                "       RTRIM(IVLINE.ITEMNMBR), " &
                "       RTRIM(IVLINE.ITEMDESC) ItemName, " &
                "       IVLINE.UOFM, " &
                "       Coalesce(SERLTNUM , '') SerLotNumber, " &
                "       Iif(Coalesce(Lot.EXPNDATE,'1900-01-01')='1900-01-01','N/A', " &
                "       FORMAT(Coalesce(Lot.EXPNDATE,'1900-01-01') , 'dd MMM yyyy', 'en-US' )) ExpirationDate, " &
                "       Coalesce(Lot.SERLTQTY, 0) Quantity" & vbCrLf &
                    " FROM IV30200 IvLine" & vbCrLf &
                    "       LEFT JOIN IV30300 Lot on IVLine.DOCNUMBR = Lot.DOCNUMBR" & vbCrLf &
                    " WHERE IVLine.DOCNUMBR = @DocumentNo " & vbCrLf & ""
                Sqlstr = Sqlstr & " UNION "
                Sqlstr = Sqlstr & "SELECT IVLINE.DOCNUMBR , " &
                "       RTRIM(IVLINE.ITEMNMBR), " &
                "       RTRIM(IVLINE.ITEMDESC) ItemName, " &
                "       IVLINE.UOFM, " &
                "       Coalesce(SERLTNUM , 'N/A') SerLotNumber, " &
                "       Iif(Coalesce(Lot.EXPNDATE,'1900-01-01')='1900-01-01','N/A', " &
                "       FORMAT(Coalesce(Lot.EXPNDATE,'1900-01-01') , 'dd MMM yyyy', 'en-US' )) ExpirationDate, " &
                "       Coalesce(Lot.SERLTQTY, 0) Quantity" & vbCrLf &
                    " FROM IV10000 IvLine" & vbCrLf &
                    "       LEFT JOIN IV10200 Lot on IVLine.DOCNUMBR = Lot.DOCNUMBR" &
                    " WHERE IVLine.DOCNUMBR = @DocumentNo " & vbCrLf &
                    " AND IVLINE.IVDOCTYP = 1 " & vbCrLf
            End If
            If labelSource = "Assembly" Then
                ' Derived table BOTH combines, for each assembly control number, the built item
                ' with its quantity to build and every component row with its quantity. Each row
                ' is then left-joined to lot rows by transfer number and item number. Blank or
                ' missing lot numbers become 'N/A', and rows without lots keep Quantity 0.
                Sqlstr = "SELECT BOTH.BMCTRLNO DocumentNo, " &
                 "RTRIM(BOTH.ITEMNMBR) ItemNo, " &
                "RTRIM(BOTH.ITEMDESC) Description, " &
                "BOTH.UOFM UOfM, " &
                 "Iif(Coalesce(Lot.EXPNDATE,'1900-01-01')='1900-01-01','N/A', " &
                "FORMAT(Coalesce(Lot.EXPNDATE,'1900-01-01') , 'dd MMM yyyy', 'en-US' )) ExpirationDate, " &
                "Iif(Coalesce(LOT.SERLTNUM,'')='','N/A',Coalesce(Lot.SERLTNUM, '')) SerLotNumber, " &
                "Coalesce(Lot.SERLTQTY, 0) Quantity" & vbCrLf &
                    "FROM(SELECT Docs.BMCTRLNO, BuildItem.ITXFRNUM, BuildItem.ITEMNMBR, BuildItem.ITEMDESC, BuildItem.UOFM, BuildItem.QTY_TO_BUILD QUANTITY " &
                         "FROM BM104000 Docs " &
                         "INNER JOIN BM103000 BuildItem " &
                         "ON Docs.ASMBLNML = BuildItem.ASMBLNML " &
                         "UNION " &
                         "( " &
                         "SELECT Doc.BMCTRLNO, Component.ITXFRNUM, Component.CPNTSEQNUM ITEMNMBR, Component.CPN_I_D ITEMDESC, " &
                         "Component.UOFM, Component.PRDCTQTY QUANTITY " &
                         "FROM BM104000 Doc " &
                         "INNER JOIN BM003000 Component " &
                         "ON Doc.ASMBLNML = Component.ASMBLNML) " &
                         ") BOTH" & vbCrLf &
                    " LEFT JOIN IV30300 Lot ON BOTH.ITXFRNUM = Lot.DOCNUMBR AND LOT.ITEMNMBR = BOTH.ITEMNMBR" &
                    " WHERE BOTH.BMCTRLNO = @DocumentNo "
            End If
            If labelSource = "CustomScript" Then
                Sqlstr = DocNumber
            End If
            SqlCmd = New SqlCommand
            SqlCmd.CommandText = Sqlstr
            ' Added for every source. For a custom script its value is the script text itself, and
            ' a script that never mentions @DocumentNo ignores it.
            SqlCmd.Parameters.AddWithValue("@DocumentNo", DocNumber)
            SqlCmd.Connection = DictionaryAddIn.Connection
            SSQLRdr = SqlCmd.ExecuteReader

            ' DataTable.Load reads the reader to the end before the grid is rebound. When there
            ' are no rows, the binding is dropped instead.
            If SSQLRdr.HasRows Then
                dgvLabels.Visible = True
                Dim dt As New DataTable
                dt.Load(SSQLRdr)
                dgvLabels.DataSource = dt
            Else
                dgvLabels.DataSource = Nothing
            End If

            If labelSource = "Inventory" And txtDescription.Text.Trim = "" Then
                txtDescription.Text = dgvLabels.Rows(0).Cells(5).Value.ToString
            End If
            SSQLRdr.Close()

            ' Every row starts with Printed (cell 0) checked and one copy in Labels (cell 1). The
            ' user can change either before printing.
            For Each row As DataGridViewRow In dgvLabels.Rows
                CType(row.Cells(0), DataGridViewCheckBoxCell).Value = True
                row.Cells(1).Value = 1
            Next
        Catch ex As Exception
            Dim dr As DialogResult = MessageBox.Show(ex.Message, "TAGS - Label Printing")
        End Try

    End Sub

#End Region

    Private Sub btnSelectPrinter_Click(sender As Object, e As EventArgs) Handles btnSelectPrinter.Click
        ' Whatever name the dialog holds after it closes is shown and stored under "printername"
        ' with DictionaryAddIn.ClientName, whichever button closed the dialog.
        Dim printDialogResult As DialogResult = PrintDialog1.ShowDialog()
        txtPrinter.Text = PrintDialog1.PrinterSettings.PrinterName
        Dim r As String = LookupHandlers.ExecuteWrite("printername", "Printing", DictionaryAddIn.ClientName, PrintDialog1.PrinterSettings.PrinterName, False)
    End Sub

#Region "Print"

    Private Sub btnPrintLabel_Click(sender As Object, e As EventArgs) Handles btnPrintLabel.Click
        Dim nQty As Integer
        Try
            For Each row As DataGridViewRow In dgvLabels.Rows

                ' Only rows with Printed checked are printed. Val turns the Labels text into a
                ' number, and anything below 1 becomes 1: "3" prints three copies, while blank or
                ' non-numeric text gives 0 and prints one.
                If CType(row.Cells(0), DataGridViewCheckBoxCell).Value = True Then
                    nQty = Val(row.Cells("Labels").Value)
                    If nQty < 1 Then
                        nQty = 1
                    End If
                    For c As Integer = 1 To nQty
                        ' Cells are found by the query's column aliases, and name lookup in a
                        ' DataGridView ignores case, so "UofM" finds UOFM. A row without one of
                        ' these columns throws, and the whole loop stops at the message.
                        PrintLabel(row.Cells("ExpirationDate").Value.ToString,
                           row.Cells("Description").Value.ToString,
                           row.Cells("ItemNo").Value.ToString,
                            row.Cells("UofM").Value.ToString,
                           row.Cells("SerLotNumber").Value.ToString,
                           row.Cells("Quantity").Value.ToString)
                    Next
                End If
            Next
        Catch ex As Exception
            Dim dr As DialogResult = MessageBox.Show(ex.Message, "TAGS - Label Printing")
        End Try
    End Sub

    ''' <summary>
    ''' Called once per copy. A failure shows a message for that copy only, and printing carries on
    ''' with the next copy, because the exception is caught here rather than in btnPrintLabel_Click.
    ''' </summary>
    Private Sub PrintLabel(ExpirationDateLabel As String, Description As String, ItemNo As String, UOfM As String, SerlotLabel As String, Quantity As String)
        Dim sReadText As String = ""
        Try
            ' Open the file to read from.
            sReadText = System.IO.File.ReadAllText(txtLabelFile.Text)
            ' No placeholder is a substring of another ("!!ITEMSERLOT!!" contains neither
            ' "!!ITEM!!" nor "!!SERLOT!!"), so the order of replacement does not change the
            ' result. !!ITEMSERLOT!! becomes the item number, one space, then the lot number.
            sReadText = sReadText.Replace("!!EXPDATE!!", ExpirationDateLabel.Trim)
            sReadText = sReadText.Replace("!!DESCRIPTION!!", Description.Trim)
            sReadText = sReadText.Replace("!!ITEM!!", ItemNo.Trim)
            sReadText = sReadText.Replace("!!UOFM!!", UOfM.Trim)
            sReadText = sReadText.Replace("!!SERLOT!!", SerlotLabel.Trim)
            sReadText = sReadText.Replace("!!QTY!!", Quantity.Trim)
            sReadText = sReadText.Replace("!!ITEMSERLOT!!", ItemNo.Trim & " " & SerlotLabel.Trim)
            Dim bResult As Boolean
            bResult = RawPrinterHelper.SendStringToPrinter(PrintDialog1.PrinterSettings.PrinterName, sReadText)
        Catch e As Exception
            MessageBox.Show(e.Message, "TAGS - Label Printing")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Refresh checks the sources in a fixed order and loads only the first checked one. A picked
    ''' list item takes priority over typed text, and when no source is checked the grid is just
    ''' cleared.
    ''' </summary>
    Private Sub rdSelection(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Try
            If rdReceiving.Checked Then
                If cmbReceivingTransaction.SelectedItem Is Nothing Then
                    ManageLabels("Receiving", cmbReceivingTransaction.Text)
                Else
                    ManageLabels("Receiving", cmbReceivingTransaction.SelectedItem.ToString)
                End If
                Exit Sub
            End If
            If rdItemTransaction.Checked Then

                If cmbInvTransaction.SelectedItem Is Nothing Then
                    ManageLabels("ItemTransaction", cmbInvTransaction.Text)
                Else

                    ManageLabels("ItemTransaction", cmbInvTransaction.SelectedItem.ToString)
                End If
                Exit Sub
            End If
            If rdAssembly.Checked Then
                If cmbAssembly.SelectedItem Is Nothing Then
                    ManageLabels("Assembly", cmbAssembly.Text)
                Else

                    ManageLabels("Assembly", cmbAssembly.SelectedItem.ToString)
                End If
                Exit Sub
            End If
            If rdScript.Checked Then
                ManageLabels("CustomScript", txtCustomScript.Text)
                Exit Sub
            End If
            dgvLabels.DataSource = Nothing
        Catch ex As Exception
            Dim dr As DialogResult = MessageBox.Show("TAGS - Label Printing" & ex.Message)
        End Try
    End Sub

    Private Sub ClearSelection()
        ' Everything is disabled and blanked first, then the input for each checked source is
        ' re-enabled.
        cmbReceivingTransaction.Enabled = False
        cmbInvTransaction.Enabled = False
        cmbAssembly.Enabled = False
        txtPONo.Enabled = False
        txtRecNo.Enabled = False

        txtItemNo.Enabled = False
        txtDescription.Enabled = False
        txtLotNo.Enabled = False
        txtExpirationDate.Enabled = False
        txtCustomScript.Enabled = False


        cmbInvTransaction.Text = ""
        cmbReceivingTransaction.Text = ""
        txtPONo.Text = ""
        txtRecNo.Text = ""
        txtItemNo.Text = ""
        txtDescription.Text = ""
        txtLotNo.Text = ""
        txtExpirationDate.Text = ""

        txtCustomScript.Text = ""
        dgvLabels.DataSource = Nothing

        If rdReceiving.Checked Then cmbReceivingTransaction.Enabled = True
        If rdItemTransaction.Checked Then cmbInvTransaction.Enabled = True
        If rdAssembly.Checked Then cmbAssembly.Enabled = True
        If rdScript.Checked Then txtCustomScript.Enabled = True
    End Sub

    ''' <summary>
    ''' Marking and unmarking touch only the Printed cell; the Labels counts are kept.
    ''' </summary>
    Private Sub btnMarkAll_Click(sender As Object, e As EventArgs) Handles btnMarkAll.Click
        For Each row As DataGridViewRow In dgvLabels.Rows
            CType(row.Cells(0), DataGridViewCheckBoxCell).Value = True
        Next
    End Sub

    Private Sub btnUnMarkAll_Click(sender As Object, e As EventArgs) Handles btnUnMarkAll.Click
        For Each row As DataGridViewRow In dgvLabels.Rows
            CType(row.Cells(0), DataGridViewCheckBoxCell).Value = False
        Next
    End Sub


    ''' <summary>
    ''' Picking a listed document reloads the grid at once; when ClearSelection empties the box, no
    ''' document is selected and nothing is loaded.
    ''' </summary>
    Private Sub cmbInvTransaction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbInvTransaction.SelectedIndexChanged
        If cmbInvTransaction.SelectedItem Is Nothing Then Exit Sub
        ManageLabels("ItemTransaction", cmbInvTransaction.SelectedItem.ToString)
    End Sub

    Private Sub cmbReceivingTransaction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReceivingTransaction.SelectedIndexChanged
        If cmbReceivingTransaction.SelectedItem Is Nothing Then Exit Sub
        ManageLabels("Receiving", cmbReceivingTransaction.SelectedItem.ToString)
    End Sub

    Private Sub cmbAssembly_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAssembly.SelectedIndexChanged
        ManageLabels("Assembly", cmbAssembly.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' Fills the description from IV00101 when the item number is found and reads only the first
    ''' row. An unknown number leaves the current description unchanged.
    ''' </summary>
    Private Sub txtItemNo_Leave(sender As Object, e As EventArgs) Handles txtItemNo.Leave
        Dim strSql As String = "SELECT ITEMDESC"
        strSql += " FROM IV00101"
        strSql = strSql & " WHERE ITEMNMBR = @ItemNo"


        SqlCmd = New SqlCommand
        SqlCmd.CommandText = strSql
        SqlCmd.Parameters.AddWithValue("@ItemNo", txtItemNo.Text)
        SqlCmd.Connection = DictionaryAddIn.Connection
        SSQLRdr = SqlCmd.ExecuteReader
        If SSQLRdr.Read Then
            txtDescription.Text = (SSQLRdr(0))
        End If

        SSQLRdr.Close()
    End Sub

    ''' <summary>
    ''' Stores the chosen path under "Labelfile", the setting that Load reads at start-up.
    ''' </summary>
    Private Sub btnSelectFile_Click(sender As Object, e As EventArgs) Handles btnSelectFile.Click
        Dim dr As DialogResult = OpenFileDialog1.ShowDialog
        txtLabelFile.Text = OpenFileDialog1.FileName
        Dim r As String = LookupHandlers.ExecuteWrite("Labelfile", "Printing", "", OpenFileDialog1.FileName, False)
    End Sub

    ''' <summary>
    ''' Every save uses the fixed suffix "{Header}", so it writes the same set of "Printing" keys
    ''' each time and overwrites their previous values. It then updates the matching row in
    ''' dgvConfig or adds a new one. Any exception is swallowed without a message.
    ''' </summary>
    Private Sub btnLabelConfigAdd_Click(sender As Object, e As EventArgs) Handles btnLabelConfigAdd.Click
        Dim keySuffix As String = "{Header}"
        Dim bAlreadyExists As Boolean = False

        Try
            LookupHandlers.ExecuteWrite("GPForm" & keySuffix, "Printing", "", cmbGPForm.Text, False)
            LookupHandlers.ExecuteWrite("|Printer|" & keySuffix, "Printing", "", txtPrinter.Text, False)
            Dim writeResult As String = LookupHandlers.ExecuteWrite("Labelfile" & keySuffix, "Printing", "", txtLabelFile.Text, False)
            writeResult = LookupHandlers.ExecuteWrite("Enabled" & keySuffix, "Printing", "", chkEnabled.Checked.ToString, False)

            writeResult = LookupHandlers.ExecuteWrite("NumberOfSets" & keySuffix, "Printing", "", txtNumberOFSets.Text, False)
            writeResult = LookupHandlers.ExecuteWrite("QuantityField" & keySuffix, "Printing", "", cmbQuantityField.Text, False)

            writeResult = LookupHandlers.ExecuteWrite("|AutoprintSave|" & keySuffix, "Printing", "", chkAutoprintSave.Checked.ToString, False)
            writeResult = LookupHandlers.ExecuteWrite("|AutoprintPost|" & keySuffix, "Printing", "", chkAutoprintPost.Checked.ToString, False)

            LookupHandlers.ExecuteWrite("SQLScript" & keySuffix, "Printing", "", txtSQLScript.Text, False)

            For Each row As DataGridViewRow In dgvConfig.Rows
                If Not (row.Cells("GPForm").Value Is Nothing) Then
                    ' Cell 1 is the GPForm column, because the hidden ID column sits at index 0 in
                    ' the layout GPFormsConfig builds. A row matches when that cell holds the key
                    ' name "GPForm{Header}".
                    If row.Cells(1).Value.ToString = "GPForm" & keySuffix Then
                        bAlreadyExists = True
                        row.Cells("GPForm").Value = cmbGPForm.Text
                        row.Cells("Printer").Value = txtPrinter.Text
                        row.Cells("Labelfile").Value = txtLabelFile.Text
                        row.Cells("Enabled").Value = chkEnabled.Checked.ToString
                        row.Cells("NumberOfsets").Value = txtNumberOFSets.Text
                        row.Cells("QuantityField").Value = cmbQuantityField.Text

                        row.Cells("AutoprintSave").Value = chkAutoprintSave.Checked.ToString
                        row.Cells("AutoprintPost").Value = chkAutoprintPost.Checked.ToString

                        row.Cells("SQL").Value = ""

                        row.Cells("SQLScript").Value = txtSQLScript.Text
                    End If

                End If
            Next

            If Not bAlreadyExists Then
                Dim RowIndex As Integer = dgvConfig.Rows.Add()
                Dim rw As DataGridViewRow = dgvConfig.Rows(RowIndex)


                ' ID is the grid's row count taken after the add, for example "3" when the new row
                ' is the third one counted.
                rw.Cells("ID").Value = dgvConfig.Rows.Count.ToString
                rw.Cells("GPForm").Value = cmbGPForm.Text
                rw.Cells("Printer").Value = txtPrinter.Text
                rw.Cells("Labelfile").Value = txtLabelFile.Text
                rw.Cells("Enabled").Value = chkEnabled.Checked.ToString
                rw.Cells("NumberOfsets").Value = txtNumberOFSets.Text
                rw.Cells("QuantityField").Value = cmbQuantityField.Text

                rw.Cells("AutoprintSave").Value = chkAutoprintSave.Checked.ToString
                rw.Cells("AutoprintPost").Value = chkAutoprintPost.Checked.ToString

                rw.Cells("SQL").Value = ""
                rw.Cells("SQLScript").Value = txtSQLScript.Text
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the config grid from scratch on each call, dropping any rows, with the eleven
    ''' column names that btnLabelConfigAdd_Click writes to. Column name lookups ignore case, so
    ''' "NumberOfSets" reaches the column added as "NumberOfsets".
    ''' </summary>
    Private Sub GPFormsConfig()
        Try
            dgvConfig.Columns.Clear()
            dgvConfig.Rows.Clear()

            Dim colConfigID As Integer = dgvConfig.Columns.Add("ID", "ID")
            Dim colConfigGPForm As Integer = dgvConfig.Columns.Add("GPForm", "GP Form")
            dgvConfig.Columns.Add("Printer", "Printer")
            Dim colConfigLabelFile As Integer = dgvConfig.Columns.Add("Labelfile", "Label File")
            dgvConfig.Columns.Add("Enabled", "Enabled")
            Dim colConfigNumberOfsets As Integer = dgvConfig.Columns.Add("NumberOfsets", "Number of Sets")
            Dim colConfigQuantityField As Integer = dgvConfig.Columns.Add("QuantityField", "Quantity Field")
            Dim colConfigAutoprintSave As Integer = dgvConfig.Columns.Add("AutoprintSave", "Autoprint after update")
            Dim colConfigAutoprintPost As Integer = dgvConfig.Columns.Add("AutoprintPost", "Autoprint on post")
            Dim colConfigSQL As Integer = dgvConfig.Columns.Add("SQL", "SQL")
            Dim colConfigSQLScript As Integer = dgvConfig.Columns.Add("SQLScript", "SQL")

            dgvConfig.Columns("ID").Visible = False
            dgvConfig.Columns("GPForm").Width = 250
            dgvConfig.Columns("Printer").Width = 250
            dgvConfig.Columns("Labelfile").Width = 250
            dgvConfig.Columns("Enabled").Width = 100
            dgvConfig.Columns("NumberOfSets").Width = 100
            dgvConfig.Columns("QuantityField").Width = 100
            dgvConfig.Columns("AutoprintSave").Width = 100
            dgvConfig.Columns("AutoprintPost").Width = 100
            dgvConfig.Columns("SQL").Width = 100
            dgvConfig.Columns("SQLScript").Width = 100
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tabLabelProcess_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabLabelProcess.SelectedIndexChanged
        Dim t As TabControl = sender

        Try
            ' The field list is refreshed each time the config tab is entered, so it follows the
            ' current form choice.
            If t.SelectedTab.Name = "tabConfig" Then
                GPFormFields()
            End If
        Catch ex As Exception

        End Try
    End Sub
#Region "Config Tab"
    ''' <summary>
    ''' Asks SQL Server to describe the result columns of the query tied to the chosen form, without
    ''' running it, through sys.dm_exec_describe_first_result_set. Each column becomes a grid row
    ''' with its name, its type and a blank, editable Label Field cell. The names then fill the
    ''' quantity-field picker.
    ''' </summary>
    Private Sub GPFormFields()
        Dim Sqlstr As String
        Dim dt As New DataTable
        Try
            ' With no form chosen there is nothing to describe, and the grid is left as it is.
            If cmbGPForm.Text.Trim = "" Then
                Exit Sub
            End If
            Sqlstr = "SELECT column_ordinal ID, "
            Sqlstr &= "name FieldName, "
            Sqlstr &= "system_type_name FieldType "
            Sqlstr &= "FROM sys.dm_exec_describe_first_result_set("
            Sqlstr &= "N'"
            Dim RowIndex As Integer
            Select Case cmbGPForm.Text
                Case "BUILD"
                    ' The query is embedded in an N'...' literal, so every single quote is doubled
                    ' first. @DocumentNo is then replaced by four quotes, which the outer literal
                    ' reads back as '', giving WHERE RLine.POPRCTNM = '' so the described query
                    ' needs no parameter.
                    Sqlstr &= ReceiveCreateARSql.Replace("'", "''").Replace("@DocumentNo", "''''")
                Case "Inventory Document"
                    Sqlstr &= ItemTransactionSql.Replace("'", "''")
                Case "Purchase Return Entry (Inventory)"
                    Sqlstr &= PurchaseReturnSql.Replace("'", "''")
                Case "Receivings Transaction Entry"
                    Sqlstr &= ReceivingsEntrySql.Replace("'", "''")
                Case "Purchase Invoice Entry"
                    Sqlstr &= PurchaseInvoiceSql.Replace("'", "''")
            End Select
            ' NULL declares no parameters for the described query, and 0 asks for no extra browse
            ' information. ORDER BY 1 sorts the rows by column ordinal.
            Sqlstr &= "', NULL, 0)"
            Sqlstr &= " ORDER BY 1"
            dgvFields.DataSource = Nothing
            SqlCmd = New SqlCommand
            SqlCmd.CommandText = Sqlstr
            SqlCmd.Connection = DictionaryAddIn.Connection
            SSQLRdr = SqlCmd.ExecuteReader
            If SSQLRdr.HasRows Then
                ' Columns are recreated in the fixed order ID, FieldName, LabelField, FieldType,
                ' so the index-based writes below line up with them.
                dgvFields.Rows.Clear()
                dgvFields.Columns.Clear()
                Dim colID As Integer = dgvFields.Columns.Add("ID", "ID")
                Dim colFieldName As Integer = dgvFields.Columns.Add("FieldName", "Field Name")
                Dim colLabelField As Integer = dgvFields.Columns.Add("LabelField", "Label Field")
                Dim colFieldType As Integer = dgvFields.Columns.Add("FieldType", "Type")
                Do While SSQLRdr.Read
                    RowIndex = dgvFields.Rows.Add()
                    dgvFields.Rows(RowIndex).Cells(0).Value = SSQLRdr("ID")
                    dgvFields.Rows(RowIndex).Cells(1).Value = SSQLRdr("FieldName")
                    dgvFields.Rows(RowIndex).Cells(2).Value = ""
                    dgvFields.Rows(RowIndex).Cells(3).Value = SSQLRdr("FieldType")
                Loop
                dgvFields.DataSource = Nothing
            End If
            SSQLRdr.Close()
            dgvFields.Columns("ID").Visible = False
            dgvFields.Columns("LabelField").ReadOnly = False
            dgvFields.Columns("FieldName").ReadOnly = True
            dgvFields.Columns("FieldType").ReadOnly = True
            cmbQuantityField.Items.Clear()
            ' The literal 1 always comes first in the list, ahead of the field names; the grid's
            ' blank new-row placeholder is skipped.
            Dim nIndex As Integer = cmbQuantityField.Items.Add(1)
            For Each row As DataGridViewRow In dgvFields.Rows
                If Not row.IsNewRow Then cmbQuantityField.Items.Add(row.Cells("FieldName").Value)
            Next
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Unable to read the label fields: " & ex.Message, "TAGS - Label Printing", 0, 0, "", Color.Red, "OK")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the field list first and undocks the script box from any expanded view. Only BUILD
    ''' gets a starting script (the receiving query); every other choice blanks the box.
    ''' </summary>
    Private Sub cmbGPForm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGPForm.SelectedIndexChanged
        GPFormFields()
        Me.txtSQLScript.Dock = DockStyle.None

        Select Case cmbGPForm.Text
            Case "BUILD"
                txtSQLScript.Text = ReceiveCreateARSql
            Case "Inventory Document"
                txtSQLScript.Text = ""
            Case "Purchase Return Entry (Inventory)"
                txtSQLScript.Text = ""
            Case "Receivings Transaction Entry"
                txtSQLScript.Text = ""
            Case "Purchase Invoice Entry"
                txtSQLScript.Text = ""
            Case Else

                txtSQLScript.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Shared by all three grids. It draws the one-based row number in each row header (RowIndex 0
    ''' draws "1"), 10 pixels right and 4 pixels down from the row's top-left corner, in the
    ''' header's fore colour. sender is used late-bound as the grid that raised the event.
    ''' </summary>
    Private Sub CellPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles dgvLabels.RowPostPaint, dgvFields.RowPostPaint, dgvConfig.RowPostPaint
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()

        Dim ForeColor As Color = sender.RowHeadersDefaultCellStyle.ForeColor
        Using b As New SolidBrush(color:=ForeColor)
            e.Graphics.DrawString(strRowNumber, e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    ''' <summary>
    ''' Docking to Fill stretches the script box over its container for editing. Escape in
    ''' txtSQLScript_KeyUp, or picking another form, sets it back to DockStyle.None.
    ''' </summary>
    Private Sub btnSQLExpand_Click(sender As Object, e As EventArgs) Handles btnSQLExpand.Click
        Me.txtSQLScript.Dock = DockStyle.Fill
        Me.txtSQLScript.Select()

        ' Position the caret at the beginning of the script
        Me.txtSQLScript.SelectionStart = 0
        Me.txtSQLScript.SelectionLength = 0

    End Sub


    Private Sub txtSQLScript_TextChanged(sender As Object, e As EventArgs) Handles txtSQLScript.TextChanged

    End Sub

    Private Sub txtSQLScript_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSQLScript.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.txtSQLScript.Dock = DockStyle.None
        End If
    End Sub
#End Region

End Class
End Namespace
