' Pastes clipboard rows into receivings entry. The clipboard is read into a DataTable whose first
' row holds the headings, and flag and licence checks run first. The code then decides whether
' document type, receipt number and vendor come from the open window or from the pasted columns.
' Each heading is mapped onto one of 83 fixed staging column names, including user-defined fields
' named by a labels table, and any missing ones are added. Every data row becomes an INSERT into
' CO_tgpReceivingsPaste, sent in one batch that ends by executing CO_tgpReceivingsPasteImport,
' whose output message is shown. The staging table is emptied before and after the import, and the
' window is pointed back at its document at the end.
Imports System.Data.SqlClient

Namespace A

Partial Public Class CO_advTitaniumGP_tgpPaste
    ''' <summary>
    ''' Works in two Try blocks. The first checks flags, loads the clipboard, settles where the
    ''' document identity comes from and reads settings from the database; any exception there shows
    ''' its text and ends the paste. The second maps headings, builds and runs the insert batch and
    ''' reloads the window; its Catch also resets the window fields. Every early exit jumps to
    ''' ExitSub, so nothing after that point runs, including the staging cleanup.
    ''' </summary>
    Public Shared Sub CO_ReceivingsEntryPaste(ByVal e As Object, ByVal g As EventArgs)
        ' Receipt number, document type and vendor as read from the window; they are written into
        ' each staged row only while iUseWindowDoc is 1, and put back into the window at the end.
        Dim sDocNo As String
        Dim iDocType As Integer
        Dim sVendor As String
        Dim iUnitCostVariance As Integer
        Dim iReceiptVariance As Integer
        Dim sHead As String
        Dim sResult As String
        Dim iRowCount As Integer
        Dim dr As SqlClient.SqlDataReader
        Dim sSQL As String
        ' Thirty-five user-defined field labels: 1 to 15 pair with USERDEF01 to USERDEF15 and 16
        ' to 35 with USERDATE01 to USERDATE20 in the heading match.
        Dim sLabel1 As String, sLabel2 As String, sLabel3 As String, sLabel4 As String
        Dim sLabel5 As String, sLabel6 As String, sLabel7 As String, sLabel8 As String
        Dim sLabel9 As String, sLabel10 As String, sLabel11 As String, sLabel12 As String
        Dim sLabel13 As String, sLabel14 As String, sLabel15 As String, sLabel16 As String
        Dim sLabel17 As String, sLabel18 As String, sLabel19 As String, sLabel20 As String
        Dim sLabel21 As String, sLabel22 As String, sLabel23 As String, sLabel24 As String
        Dim sLabel25 As String, sLabel26 As String, sLabel27 As String, sLabel28 As String
        Dim sLabel29 As String, sLabel30 As String, sLabel31 As String, sLabel32 As String
        Dim sLabel33 As String, sLabel34 As String, sLabel35 As String
        Dim bValidLine As Boolean
        Dim bNewLine As Boolean
        ' Text from CO_UnmatchedColumns; when it is not empty it is shown to the user, who may
        ' cancel the paste.
        Dim sUnmatched As String
        Dim iAnswer As Integer
        Dim ii As Integer
        Dim sValue As String
        Dim cMessage As Color

        ' One command object serves every query; its connection, timeout and text are set again
        ' before each use, and the @ERRORMSG parameter is added once, just before the import
        ' batch.
        Dim cmd As New SqlClient.SqlCommand
        Dim dt As New DataTable
        Dim iLineCounter As Integer = 0
        Dim iQty As Integer = 0
        ' 1 means the window supplies POPTYPE, POPRCTNM and VENDORID for every staged row; it
        ' drops to 0 when the paste carries its own values for them.
        Dim iUseWindowDoc As Integer = 1
        Dim j As Integer = 0
        Dim iAccrual As Boolean = False
        Dim iIV As Boolean = False
        Dim iPO As Boolean = False
        Dim iMC As Boolean = False
        Dim iWJ As Boolean = False
        Dim iQtyWarn As Boolean = False
        Dim bCommentCode As Boolean = False
        Dim bNonInventory As Boolean = False
        Dim bFreight As Boolean = False
        Dim bBlanket As Boolean = False
        ' Counter written to LINESEQ; it grows only on rows that carry a PO line number or a
        ' receipt number.
        Dim iLineSeq As Integer = 0

        Try

            ' The paste goes ahead when either flag is True; only both False stops it here.
            If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_advMessage.CO_TitaniumGP_ENABLEDCopyPaste_MENU_TEXT", _
                "CO_advMessage.CO_ENABLEDCopyPaste_NOTICE_TEXT", _
                0, 0, CStr(0), Color.Red, _
                "CO_advMessage.CO_NO_BUTTON_TEXT")
                GoTo ExitSub
            End If

            ' ************* This is the test for special copy and paste template
            If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dt) Then
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("CO_advTemplates.CO_PasteIVReceiving_MENU_TEXT", _
                "CO_advMessage.CO_TITANIUMGP_TEMPLATE_TEXT", _
                0, 0, 0) = 1 Then
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetReceivingsTemplate()
                End If
                GoTo ExitSub
            End If

            ' ************* Make sure they have TGP Authorization
            If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("tgp.CO_TitaniumGP_DISABLED_MENU_TEXT", _
                "tgp.CO_TitaniumGP_DISABLED_NOTICE_TEXT", _
                0, 0, _
                "", cMessage, _
                "CO_advMessage.CO_NO_BUTTON_TEXT")
                GoTo ExitSub
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("tgp.CO_TitaniumGP_FREEVERSION_MENU_TEXT", _
                "tgp.CO_TitaniumGP_DISABLED_NOTICE_TEXT", _
                0, 0, _
                "", cMessage, "CO_advMessage.CO_NO_BUTTON_TEXT")
                GoTo ExitSub
            End If

            ' Default is the window's document; the loop below may switch it off.
            iUseWindowDoc = 1
            ' Reading the window now keeps its values from before the paste, so they can be
            ' written back at the end and in the error handler.
            iDocType = CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopType.Value
            sDocNo = CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.Value.Trim
            sVendor = CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorId.Value.Trim

            ' Row 0 holds the pasted headings and row 1 the first data line. If any heading names
            ' a document type, receipt number or vendor and the first data line has a value under
            ' it, the paste supplies its own document identity and the window's values are not
            ' used. The test reads dt.Rows(1), so a paste with headings only raises an exception
            ' that the Catch below reports. Example: headings Item, Qty, Vendor with Vendor filled
            ' on row 1 set iUseWindowDoc to 0, because VENDOR is part of VENDORID in the list.
            For j = 0 To (dt.Columns.Count - 1)
                If "'RECEIPTNUMBER'VENDORID'DOCUMENTTYPE'POPRCTNM'VENDORID'POPTYPE'".Contains(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(0).Item(j).ToString())) And dt.Rows(1).Item(j).ToString.Trim.Length > 0 Then
                    iUseWindowDoc = 0
                End If
            Next
            ' Opens the shared connection CO_sConn that every command below uses.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            ' Pasted-identity path: the window must be empty and the receipt number must not
            ' already be in pop10400.
            If iUseWindowDoc = 0 Then
                ' Stops when the window holds a batch or receipt number, or holds a vendor ID or
                ' name while the document type is other than 1; type 0 counts as 1. Example: only
                ' a vendor filled in with type 0 passes, because IIf turns 0 into 1 and the vendor
                ' clause needs a type other than 1.
                If (CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.BatchNumber.Value.Trim <> "" Or CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.Value.ToString.Trim <> "") Or ((CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorId.Value.ToString.Trim <> "" Or CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorName.Value.ToString.Trim <> "") And IIf(iDocType = 0, 1, iDocType) <> 1) Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_advMessage.clearBAT_LABTEXT", _
                    "CO_advMessage.CLEARBAT_NOTICETEXT", _
                    0, 0, _
                    "", cMessage, _
                    "CO_advMessage.CO_NO_BUTTON_TEXT")
                    GoTo ExitSub
                End If
                ' Single quotes in the receipt number are doubled so the value stays one SQL
                ' string literal.
                sSQL = "SELECT BACHNUMB FROM pop10400 WHERE POPRCPTNUMBER = '" + sDocNo.ToString.Trim.Replace("'", "''") + "'"

                cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                cmd.CommandType = CommandType.Text
                ' A timeout of 0 lets SqlCommand wait without limit.
                cmd.CommandTimeout = 0
                cmd.CommandText = sSQL
                dr = cmd.ExecuteReader
                ' HasRows reports whether the result has any row, whatever Read returned, so any
                ' match in pop10400 counts as a duplicate and ends the paste.
                dr.Read()
                If dr.HasRows = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_advMessage.CO_ReceivingsEntry_DUPLICATE_RECEIPT_NO", _
                    "CO_advMessage.CO_ReceivingsEntry_DUPLICATE_RECEIPT_NO_NOTICE", _
                    0, 0, _
                    "", cMessage, _
                    "CO_advMessage.CO_NO_BUTTON_TEXT")
                    ' Closed on both paths so the same connection can run the next command.
                    dr.Close()
                    GoTo ExitSub
                End If
                dr.Close()
            End If
            ' Takes the row with the largest RECEIPTLINEARYVARIANCE and keeps its two variance
            ' values as integers; an empty table gives 0 for both. CInt on a database NULL throws,
            ' which the Catch below reports.
            sSQL = "SELECT top 1 RECEIPTLINEARYVARIANCE, UNITCOSTVARIANCE FROM pop10400 order by RECEIPTLINEARYVARIANCE desc"
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            dr = cmd.ExecuteReader
            dr.Read()
            If dr.HasRows Then
                iReceiptVariance = CInt(dr("RECEIPTLINEARYVARIANCE"))
                iUnitCostVariance = CInt(dr("UNITCOSTVARIANCE"))
            Else
                iReceiptVariance = 0
                iUnitCostVariance = 0
            End If
            dr.Close()
            ' Reads the first row of the labels table, whose LABEL01 to LABEL35 columns name the
            ' user-defined fields for the heading match.
            sSQL = "SELECT TOP 1 * FROM CO_tgpReceivingsLabels"
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            dr = cmd.ExecuteReader
            ' Every label starts empty so each has a value even when the labels table has no row.
            sLabel1 = "" : sLabel2 = "" : sLabel3 = "" : sLabel4 = ""
            sLabel5 = "" : sLabel6 = "" : sLabel7 = "" : sLabel8 = ""
            sLabel9 = "" : sLabel10 = "" : sLabel11 = "" : sLabel12 = ""
            sLabel13 = "" : sLabel14 = "" : sLabel15 = "" : sLabel16 = ""
            sLabel17 = "" : sLabel18 = "" : sLabel19 = "" : sLabel20 = ""
            sLabel21 = "" : sLabel22 = "" : sLabel23 = "" : sLabel24 = ""
            sLabel25 = "" : sLabel26 = "" : sLabel27 = "" : sLabel28 = ""
            sLabel29 = "" : sLabel30 = "" : sLabel31 = "" : sLabel32 = ""
            sLabel33 = "" : sLabel34 = "" : sLabel35 = ""

            ' Each label is passed through CO_FixColumnName, as headings are, and wrapped in
            ' quotes; the quotes are removed again with Replace before the match, where the name
            ' is upper-cased. Example: a label that fixes to SHIPCOLOR becomes 'SHIPCOLOR' here,
            ' and the USERDEF01 test then searches 'USERDEF01'SHIPCOLOR'.
            If dr.Read() Then
                sLabel1 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL01").ToString.Trim()) + "'"
                sLabel2 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL02").ToString.Trim()) + "'"
                sLabel3 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL03").ToString.Trim()) + "'"
                sLabel4 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL04").ToString.Trim()) + "'"
                sLabel5 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL05").ToString.Trim()) + "'"
                sLabel6 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL06").ToString.Trim()) + "'"
                sLabel7 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL07").ToString.Trim()) + "'"
                sLabel8 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL08").ToString.Trim()) + "'"
                sLabel9 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL09").ToString.Trim()) + "'"
                sLabel10 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL10").ToString.Trim()) + "'"
                sLabel11 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL11").ToString.Trim()) + "'"
                sLabel12 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL12").ToString.Trim()) + "'"
                sLabel13 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL13").ToString.Trim()) + "'"
                sLabel14 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL14").ToString.Trim()) + "'"
                sLabel15 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL15").ToString.Trim()) + "'"
                sLabel16 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL16").ToString.Trim()) + "'"
                sLabel17 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL17").ToString.Trim()) + "'"
                sLabel18 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL18").ToString.Trim()) + "'"
                sLabel19 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL19").ToString.Trim()) + "'"
                sLabel20 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL20").ToString.Trim()) + "'"
                sLabel21 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL21").ToString.Trim()) + "'"
                sLabel22 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL22").ToString.Trim()) + "'"
                sLabel23 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL23").ToString.Trim()) + "'"
                sLabel24 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL24").ToString.Trim()) + "'"
                sLabel25 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL25").ToString.Trim()) + "'"
                sLabel26 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL26").ToString.Trim()) + "'"
                sLabel27 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL27").ToString.Trim()) + "'"
                sLabel28 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL28").ToString.Trim()) + "'"
                sLabel29 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL29").ToString.Trim()) + "'"
                sLabel30 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL30").ToString.Trim()) + "'"
                sLabel31 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL31").ToString.Trim()) + "'"
                sLabel32 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL32").ToString.Trim()) + "'"
                sLabel33 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL33").ToString.Trim()) + "'"
                sLabel34 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL34").ToString.Trim()) + "'"
                sLabel35 = "'" + CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dr.Item("LABEL35").ToString.Trim()) + "'"
            End If
            dr.Close()

        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "CO_advMessage.CO_ReceivingsEntry_DUPLICATE_RECEIPT_NO_NOTICE", _
            0, 0, _
            "", _
            Color.Red, _
            "CO_advMessage.CO_NO_BUTTON_TEXT")
            GoTo ExitSub
        End Try
        Try
            ' Three parallel arrays of 83 entries each (indexes 0 to 82): the staging column name,
            ' its type code and its length. Index j must mean the same column in all three, and
            ' the order here is the column order of every INSERT, so a new column needs an entry
            ' in each array.
            Dim sColNames(82) As String
            Dim iColLens(82) As Integer
            Dim sColTypes(82) As String
            sColNames(0) = "POPTYPE"
            sColNames(1) = "POPRCTNM"
            sColNames(2) = "VNDDOCNM"
            sColNames(3) = "ITEMNMBR"
            sColNames(4) = "ITEMDESC"
            sColNames(5) = "VENDORID"
            sColNames(6) = "UNITCOST"
            sColNames(7) = "LOCNCODE"
            sColNames(8) = "UOFM"
            sColNames(9) = "DOCDATE"
            sColNames(10) = "XCHGRATE"
            sColNames(11) = "CURNCYID"
            sColNames(12) = "PONUMBER"
            sColNames(13) = "EXTDCOST"
            sColNames(14) = "TRDISAMT"
            sColNames(15) = "FRTAMNT"
            sColNames(16) = "SHIPMTHD"
            sColNames(17) = "TAXSCHID"
            sColNames(18) = "QTYSHPPD"
            sColNames(19) = "QTYINVCD"
            sColNames(20) = "TAXAMNT"
            sColNames(21) = "MSCCHAMT"
            sColNames(22) = "VNDITNUM"
            sColNames(23) = "VNDITDSC"
            sColNames(24) = "ORUNTCST"
            sColNames(25) = "PURCHACCT"
            sColNames(26) = "BACHNUMB"
            sColNames(27) = "SUBTOTAL"
            sColNames(28) = "DUEDATE"
            sColNames(29) = "PYMTRMID"
            sColNames(30) = "REFRENCE"
            sColNames(31) = "COMMNTID"
            sColNames(32) = "DISAVAMT"
            sColNames(33) = "SERLTNUM"
            sColNames(34) = "NONINVEN"
            sColNames(35) = "PROJECTID"
            sColNames(36) = "COSTCATID"
            sColNames(37) = "BUDGETID"
            sColNames(38) = "ACTIVITYID"
            sColNames(39) = "CONTRACTID"
            sColNames(40) = "COMMENT"
            sColNames(41) = "PRMDATE"
            sColNames(42) = "VENDNAME"
            sColNames(43) = "POLNENUM"
            sColNames(44) = "SHIPTRACKNO"
            sColNames(45) = "CHEKBKID"
            sColNames(46) = "USERDEF01"
            sColNames(47) = "USERDEF02"
            sColNames(48) = "USERDEF03"
            sColNames(49) = "USERDEF04"
            sColNames(50) = "USERDEF05"
            sColNames(51) = "USERDEF06"
            sColNames(52) = "USERDEF07"
            sColNames(53) = "USERDEF08"
            sColNames(54) = "USERDEF09"
            sColNames(55) = "USERDEF10"
            sColNames(56) = "USERDEF11"
            sColNames(57) = "USERDEF12"
            sColNames(58) = "USERDEF13"
            sColNames(59) = "USERDEF14"
            sColNames(60) = "USERDEF15"
            sColNames(61) = "USERDATE01"
            sColNames(62) = "USERDATE02"
            sColNames(63) = "USERDATE03"
            sColNames(64) = "USERDATE04"
            sColNames(65) = "USERDATE05"
            sColNames(66) = "USERDATE06"
            sColNames(67) = "USERDATE07"
            sColNames(68) = "USERDATE08"
            sColNames(69) = "USERDATE09"
            sColNames(70) = "USERDATE10"
            sColNames(71) = "USERDATE11"
            sColNames(72) = "USERDATE12"
            sColNames(73) = "USERDATE13"
            sColNames(74) = "USERDATE14"
            sColNames(75) = "USERDATE15"
            sColNames(76) = "USERDATE16"
            sColNames(77) = "USERDATE17"
            sColNames(78) = "USERDATE18"
            sColNames(79) = "USERDATE19"
            sColNames(80) = "USERDATE20"
            sColNames(81) = "ORD"
            sColNames(82) = "BINNMBR"
            ' Type codes read by the value loop: d goes through CO_PrepAmount, D through
            ' CO_PrepDate inside CONVERT, s through CO_PrepString.
            sColTypes(0) = "d"
            sColTypes(1) = "s"
            sColTypes(2) = "s"
            sColTypes(3) = "s"
            sColTypes(4) = "s"
            sColTypes(5) = "s"
            sColTypes(6) = "d"
            sColTypes(7) = "s"
            sColTypes(8) = "s"
            sColTypes(9) = "D"
            sColTypes(10) = "d"
            sColTypes(11) = "s"
            sColTypes(12) = "s"
            sColTypes(13) = "d"
            sColTypes(14) = "d"
            sColTypes(15) = "d"
            sColTypes(16) = "s"
            sColTypes(17) = "s"
            sColTypes(18) = "d"
            sColTypes(19) = "d"
            sColTypes(20) = "d"
            sColTypes(21) = "d"
            sColTypes(22) = "s"
            sColTypes(23) = "s"
            sColTypes(24) = "d"
            sColTypes(25) = "s"
            sColTypes(26) = "s"
            sColTypes(27) = "d"
            sColTypes(28) = "D"
            sColTypes(29) = "s"
            sColTypes(30) = "s"
            sColTypes(31) = "s"
            sColTypes(32) = "d"
            sColTypes(33) = "s"
            sColTypes(34) = "d"
            sColTypes(35) = "s"
            sColTypes(36) = "s"
            sColTypes(37) = "s"
            sColTypes(38) = "s"
            sColTypes(39) = "s"
            sColTypes(40) = "s"
            sColTypes(41) = "D"
            sColTypes(42) = "s"
            sColTypes(43) = "s"
            sColTypes(44) = "s"
            sColTypes(45) = "s"
            sColTypes(46) = "s"
            sColTypes(47) = "s"
            sColTypes(48) = "s"
            sColTypes(49) = "s"
            sColTypes(50) = "s"
            sColTypes(51) = "s"
            sColTypes(52) = "s"
            sColTypes(53) = "s"
            sColTypes(54) = "s"
            sColTypes(55) = "s"
            sColTypes(56) = "s"
            sColTypes(57) = "s"
            sColTypes(58) = "s"
            sColTypes(59) = "s"
            sColTypes(60) = "s"
            sColTypes(61) = "D"
            sColTypes(62) = "D"
            sColTypes(63) = "D"
            sColTypes(64) = "D"
            sColTypes(65) = "D"
            sColTypes(66) = "D"
            sColTypes(67) = "D"
            sColTypes(68) = "D"
            sColTypes(69) = "D"
            sColTypes(70) = "D"
            sColTypes(71) = "D"
            sColTypes(72) = "D"
            sColTypes(73) = "D"
            sColTypes(74) = "D"
            sColTypes(75) = "D"
            sColTypes(76) = "D"
            sColTypes(77) = "D"
            sColTypes(78) = "D"
            sColTypes(79) = "D"
            sColTypes(80) = "D"
            sColTypes(81) = "d"
            sColTypes(82) = "s"
            ' Lengths are handed to CO_PrepString for s columns; every s column has a nonzero
            ' length and every d or D column has 0.
            iColLens(0) = 0
            iColLens(1) = 17
            iColLens(2) = 21
            iColLens(3) = 31
            iColLens(4) = 101
            iColLens(5) = 15
            iColLens(6) = 0
            iColLens(7) = 11
            iColLens(8) = 9
            iColLens(9) = 0
            iColLens(10) = 0
            iColLens(11) = 15
            iColLens(12) = 17
            iColLens(13) = 0
            iColLens(14) = 0
            iColLens(15) = 0
            iColLens(16) = 15
            iColLens(17) = 15
            iColLens(18) = 0
            iColLens(19) = 0
            iColLens(20) = 0
            iColLens(21) = 0
            iColLens(22) = 31
            iColLens(23) = 101
            iColLens(24) = 0
            iColLens(25) = 129
            iColLens(26) = 15
            iColLens(27) = 0
            iColLens(28) = 0
            iColLens(29) = 21
            iColLens(30) = 31
            iColLens(31) = 15
            iColLens(32) = 0
            iColLens(33) = 21
            iColLens(34) = 0
            iColLens(35) = 15
            iColLens(36) = 15
            iColLens(37) = 15
            iColLens(38) = 15
            iColLens(39) = 15
            iColLens(40) = 500
            iColLens(41) = 0
            iColLens(42) = 65
            iColLens(43) = 17
            iColLens(44) = 31
            iColLens(45) = 15
            iColLens(46) = 21
            iColLens(47) = 21
            iColLens(48) = 21
            iColLens(49) = 21
            iColLens(50) = 21
            iColLens(51) = 21
            iColLens(52) = 21
            iColLens(53) = 21
            iColLens(54) = 21
            iColLens(55) = 21
            iColLens(56) = 21
            iColLens(57) = 21
            iColLens(58) = 21
            iColLens(59) = 21
            iColLens(60) = 21
            iColLens(61) = 0
            iColLens(62) = 0
            iColLens(63) = 0
            iColLens(64) = 0
            iColLens(65) = 0
            iColLens(66) = 0
            iColLens(67) = 0
            iColLens(68) = 0
            iColLens(69) = 0
            iColLens(70) = 0
            iColLens(71) = 0
            iColLens(72) = 0
            iColLens(73) = 0
            iColLens(74) = 0
            iColLens(75) = 0
            iColLens(76) = 0
            iColLens(77) = 0
            iColLens(78) = 0
            iColLens(79) = 0
            iColLens(80) = 0
            iColLens(81) = 0
            iColLens(82) = 15
            sSQL = ""

            'Now fix the column headings so they match here
            For j = 0 To (dt.Columns.Count - 1)
                ' Only the column's name changes; row 0 with the original heading text stays in
                ' dt, which is why the insert loop starts at row 1.
                sHead = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(0).Item(j).ToString())
                ' CO_FixColumnName drops spaces ("Item Number" gives ITEMNUMBER), so the lists hold
                ' names without them. The Contains test matches any part of the quoted list, not
                ' whole entries. A header "ITEM" therefore matches 'ITEMNUMBER'ITEM'ITEMNMBR'. The sHead.Length >
                ' 0 guard is needed because an empty string is part of every string, so a blank
                ' header would otherwise take the first branch. The first matching branch wins, so
                ' the order of these branches decides where an ambiguous header lands.
                If "'DOCUMENTTYPE'DOCTYPE'POPTYPE'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "POPTYPE"
                ElseIf "'VENDORNAME'VENDNAME'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "VENDNAME"
                ElseIf "'DUEDATE'DUEDATE'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "DUEDATE"
                ElseIf "'RECEIPTDATE'DOCUMENTDATE'DOCDATE'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "DOCDATE"
                ElseIf "'POLINE'POLINENUMBER'POLNENUM'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "POLNENUM"
                ElseIf "'VENDORID'VENDOR'VENDORID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "VENDORID"
                ElseIf "'TRACKINGNUMBER'TRACKING'SHIPTRACKNO'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "SHIPTRACKNO"
                ElseIf "'EXPIRATIONDATE'EXPNDATE'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "EXPNDATE"
                ElseIf "'RATETYPE'RATETPID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "RATETPID"
                ElseIf "'NOTE'NOTEINDX'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "NOTEINDX"
                ElseIf "'RECEIPTNUMBER'RECEIPTNO'POPRCTNM'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "POPRCTNM"
                ElseIf "'VENDORDOCNUMBER'PACKINGSLIP'VNDDOCNM'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "VNDDOCNM"
                ElseIf "'ITEMNUMBER'ITEM'ITEMNMBR'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "ITEMNMBR"
                ElseIf "'ITEMDESCRIPTION'DESCRIPTION'ITEMDESC'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "ITEMDESC"
                ElseIf "'VENDORID'VENDOR'VENDORID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "VENDORID"
                ElseIf "'UNITCOST'COST'UNITCOST'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "UNITCOST"
                ElseIf "'SITEID'WAREHOUSE'LOCATION'LOCNCODE'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "LOCNCODE"
                ElseIf "'UOFM'UNITOFMEASURE'UOFM'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "UOFM"
                ElseIf ("'COMMENT'COMMENTS'".Contains(sHead) And sHead.Length > 0) Or (sHead.Length = 2 And sHead = "CM" And bCommentCode = False) Then
                    dt.Columns(j).ColumnName = "COMMENT"
                ElseIf "'PROMISEDDATE'PRMDATE'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "PRMDATE"
                ElseIf "'RECEIPTDATE'DOCUMENTDATE'DOCDATE'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "DOCDATE"
                ElseIf "'EXCHANGERATE'RATE'XCHGRATE'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "XCHGRATE"
                ElseIf "'CURRENCYID'CURRENCY'CURNCYID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "CURNCYID"
                ElseIf "'PONUMBER'PURCHASEORDER'PONUMBER'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "PONUMBER"
                ElseIf "'EXTENDEDCOST'EXTDCOST'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "EXTDCOST"
                ElseIf "'TRADEDISCOUNT'TRDISAMT'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "TRDISAMT"
                ElseIf "'FREIGHT'FREIGHTAMOUNT'FRTAMNT'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "FRTAMNT"
                ElseIf "'SHIPPINGMETHOD'SHIPMTHD'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "SHIPMTHD"
                ElseIf "'TAXSCHEDULE'TAXSCHID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "TAXSCHID"
                ElseIf "'QTYSHIPPED'QUANTITY'QTY'QTYSHPPD'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "QTYSHPPD"
                ElseIf "'QTYINVOICED'QTYINVCD'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "QTYINVCD"
                ElseIf "'TAX'TAXAMOUNT'TAXAMNT'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "TAXAMNT"
                ElseIf "'MISCCHARGE'MISCELLANEOUS'MSCCHAMT'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "MSCCHAMT"
                ElseIf "'VENDORITEM'VENDORITEMNUMBER'VNDITNUM'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "VNDITNUM"
                ElseIf "'VENDORITEMDESCRIPTION'VNDITDSC'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "VNDITDSC"
                ElseIf "'ORIGINATINGUNITCOST'ORUNTCST'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "ORUNTCST"
                ElseIf "'LINE'LINESEQUENCE'ORD'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "ORD"
                ElseIf "'ACCOUNT'PURCHASESACCOUNT'PURCHACCT'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "PURCHACCT"
                ElseIf "'BATCH'BATCHID'BACHNUMB'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "BACHNUMB"
                ElseIf "'SUBTOTAL'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "SUBTOTAL"
                ElseIf "'DUEDATE'DUEDATE'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "DUEDATE"
                ElseIf "'PAYMENTTERMS'PYMTRMID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "PYMTRMID"
                ElseIf "'REFERENCE'REFRENCE'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "REFRENCE"
                ElseIf "'COMMENTID'COMMNTID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "COMMNTID"
                ElseIf "'DISCOUNTAVAILABLE'DISAVAMT'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "DISAVAMT"
                ElseIf "'BIN'BINNUMBER'BINNMBR'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "BINNMBR"
                ElseIf "'SERIAL'LOT'SERIALLOT'SERLTNUM'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "SERLTNUM"
                ElseIf "'NONINVENTORY'NONINVEN'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "NONINVEN"
                ElseIf "'PROJECT'PROJECTID'PROJECTID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "PROJECTID"
                ElseIf "'COSTCATEGORY'COSTCATID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "COSTCATID"
                ElseIf "'BUDGET'BUDGETID'BUDGETID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "BUDGETID"
                ElseIf "'ACTIVITY'ACTIVITYID'ACTIVITYID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "ACTIVITYID"
                ElseIf "'CONTRACT'CONTRACTID'CONTRACTID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "CONTRACTID"
                ElseIf "'CHECKBOOK'CHECKBOOKID'CHEKBKID'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "CHEKBKID"
                ElseIf "'SHIPTO'SHIPTOADDRESS'PRSTADCD'".Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "PRSTADCD"
                ElseIf ("'USERDEF01'" & sLabel1.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF01"
                ElseIf ("'USERDEF02'" & sLabel2.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF02"
                ElseIf ("'USERDEF03'" & sLabel3.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF03"
                ElseIf ("'USERDEF04'" & sLabel4.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF04"
                ElseIf ("'USERDEF05'" & sLabel5.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF05"
                ElseIf ("'USERDEF06'" & sLabel6.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF06"
                ElseIf ("'USERDEF07'" & sLabel7.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF07"
                ElseIf ("'USERDEF08'" & sLabel8.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF08"
                ElseIf ("'USERDEF09'" & sLabel9.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF09"
                ElseIf ("'USERDEF10'" & sLabel10.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF10"
                ElseIf ("'USERDEF11'" & sLabel11.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF11"
                ElseIf ("'USERDEF12'" & sLabel12.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF12"
                ElseIf ("'USERDEF13'" & sLabel13.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF13"
                ElseIf ("'USERDEF14'" & sLabel14.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF14"
                ElseIf ("'USERDEF15'" & sLabel15.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDEF15"
                ElseIf ("'USERDATE01'" & sLabel16.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE01"
                ElseIf ("'USERDATE02'" & sLabel17.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE02"
                ElseIf ("'USERDATE03'" & sLabel18.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE03"
                ElseIf ("'USERDATE04'" & sLabel19.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE04"
                ElseIf ("'USERDATE05'" & sLabel20.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE05"
                ElseIf ("'USERDATE06'" & sLabel21.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE06"
                ElseIf ("'USERDATE07'" & sLabel22.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE07"
                ElseIf ("'USERDATE08'" & sLabel23.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE08"
                ElseIf ("'USERDATE09'" & sLabel24.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE09"
                ElseIf ("'USERDATE10'" & sLabel25.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE10"
                ElseIf ("'USERDATE11'" & sLabel26.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE11"
                ElseIf ("'USERDATE12'" & sLabel27.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE12"
                ElseIf ("'USERDATE13'" & sLabel28.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE13"
                ElseIf ("'USERDATE14'" & sLabel29.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE14"
                ElseIf ("'USERDATE15'" & sLabel30.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE15"
                ElseIf ("'USERDATE16'" & sLabel31.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE16"
                ElseIf ("'USERDATE17'" & sLabel32.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE17"
                ElseIf ("'USERDATE18'" & sLabel33.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE18"
                ElseIf ("'USERDATE19'" & sLabel34.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE19"
                ElseIf ("'USERDATE20'" & sLabel35.Replace("'", "").ToUpper() & "'").Contains(sHead) And sHead.Length > 0 Then
                    dt.Columns(j).ColumnName = "USERDATE20"
                End If
            Next

            ' A paste is refused unless some heading mapped to ITEMNMBR and some heading mapped to
            ' QTYSHPPD.
            If dt.Columns.IndexOf("ITEMNMBR") = -1 Or dt.Columns.IndexOf("QTYSHPPD") = -1 Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_advMessage.CO_ReceivingsEntry_REQUIRED_COLUMNS", _
                "CO_advMessage.CO_TITANIUMGP_TEMPLATE_TEXT", _
                0, 0, _
                "", cMessage, _
                "CO_advMessage.CO_NO_BUTTON_TEXT")
                GoTo ExitSub
            End If

            sUnmatched = ""
            ' CO_UnmatchedColumns gets the table and the fixed names; a non-empty result is shown
            ' with CO_advInput. An answer of 2 cancels the paste, and any other answer goes on,
            ' with those columns left out because the insert loop reads only sColNames.
            sUnmatched = CO_UnmatchedColumns(dt, sColNames)
            If sUnmatched <> "" Then
                iAnswer = CO_advTitaniumGP_TitaniumGP.CO_advInput(sUnmatched, "These columns are not imported into " & CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry, _
                "", 0, 0, "", Color.Gold, _
                "CO_advMessage.CO_NO_BUTTON_TEXT")
                If iAnswer = 2 Then
                    GoTo ExitSub
                End If
            End If

            ' Adds every fixed column the paste lacks. The new columns hold DBNull, whose ToString
            ' gives an empty string, so each such value reaches the helpers as a blank cell would.
            For j = 0 To sColNames.Length - 1
                If dt.Columns.IndexOf(sColNames(j)) = -1 Then
                    dt.Columns.Add(sColNames(j))
                End If
            Next

            If iRowCount = 0 Then iRowCount = 1

            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' The import runs with the configured CO_TGPSQLTimeout rather than the unlimited wait
            ' used for the lookups.
            cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            cmd.CommandType = CommandType.Text

            ' The whole paste is one batch: NOCOUNT stops row-count messages from each INSERT, and
            ' XACT_ABORT makes a runtime error end the batch and roll back any open transaction
            ' instead of carrying on with later statements.
            sSQL = "SET NOCOUNT ON"
            sSQL += " "
            sSQL += "SET XACT_ABORT ON "
            ' Starts at 1 because row 0 is the heading row. Each data row adds one INSERT carrying
            ' the full 84-name column list, LINESEQ plus the 83 fixed names.
            For ii = 1 To dt.Rows.Count - 1
                bNewLine = False
                bValidLine = True
                iRowCount = iRowCount + 1
                iLineCounter = iLineCounter + 1
                sSQL += "INSERT INTO CO_tgpReceivingsPaste (LINESEQ, "
                For j = 0 To sColNames.Length - 1
                    sSQL = sSQL & sColNames(j).ToString.Trim & ","
                Next
                ' Mid cuts the trailing comma left by the loop before the VALUES list opens; the
                ' same trim closes VALUES below.
                sSQL = Mid(sSQL, 1, Len(sSQL) - 1) & ") VALUES ("
                If dt.Rows(ii).Item("POLNENUM").ToString.Trim <> "" Or dt.Rows(ii).Item("POPRCTNM").ToString.Trim <> "" Then iLineSeq = iLineSeq + 1
                ' Str puts a leading space before a positive number, which LTrim removes; Right
                ' keeps the last five characters of the zero-padded text, so 7 becomes 00007 and a
                ' value past 99999 keeps only its last five digits. The text is written unquoted,
                ' so SQL reads it as a number.
                sSQL = sSQL & Right("00000" & LTrim(RTrim(Str(iLineSeq))), 5) & ", "
                For j = 0 To sColNames.Length - 1
                    sValue = ""
                    ' CO_PrepAmount gets "NULL" as its fallback text and 5 as its last argument;
                    ' its result is placed in the SQL unquoted.
                    If sColTypes(j) = "d" Then
                        sValue = CStr(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(ii).Item(sColNames(j)).ToString.Trim, "NULL", 5))
                    ElseIf sColTypes(j) = "D" Then
                        ' Dates: a blank cell becomes NULL; otherwise CO_PrepDate formats the cell
                        ' as MM/dd/yyyy, quotes are doubled, and style 101 (mm/dd/yyyy) reads it
                        ' back, so both sides agree on month-first order.
                        sValue = If(dt.Rows(ii).Item(sColNames(j)).ToString.Trim = "", "NULL", "CONVERT(datetime, '" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(dt.Rows(ii).Item(sColNames(j)).ToString.Trim, "MM/dd/yyyy").ToString.Replace("'", "''") & "', 101)")
                    ElseIf sColTypes(j) = "s" Then
                        ' Strings go through CO_PrepString with the column's length from iColLens
                        ' and "NULL" as fallback; its result is appended as is, so any quoting
                        ' comes from that helper.
                        sValue = CO_advTitaniumGP_tgpFunctions.CO_PrepString(dt.Rows(ii).Item(sColNames(j)).ToString.Trim, iColLens(j), "NULL")
                    Else
                        sValue = If(dt.Rows(ii).Item(sColNames(j)).ToString.Trim = "", "NULL", CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dt.Rows(ii).Item(sColNames(j)).ToString.Trim, iColLens(j), ""))
                    End If
                    ' In window mode the window's identity replaces whatever the row holds for
                    ' these three columns. Example: window type 0 writes 1, and receipt RCT'01 is
                    ' written as 'RCT''01'.
                    If iUseWindowDoc = 1 Then
                        If sColNames(j) = "POPTYPE" Then sValue = IIf(iDocType = 0, 1, iDocType).ToString.Trim
                        If sColNames(j) = "POPRCTNM" Then sValue = "'" & sDocNo.ToString.Trim.Replace("'", "''") & "'"
                        If sColNames(j) = "VENDORID" Then sValue = "'" & sVendor.ToString.Trim.Replace("'", "''") & "'"
                    End If
                    ' For the d, D and s codes the value is appended exactly as built, so a NULL
                    ' from the helpers stays a bare SQL NULL; only the last branch wraps the value
                    ' in quotes.
                    If sValue <> "NULL" Then
                        sSQL = sSQL & sValue & ","
                    ElseIf sColTypes(j) = "d" Then
                        sSQL = sSQL & sValue & ","
                    ElseIf sColTypes(j) = "D" Then
                        sSQL = sSQL & sValue & ","
                    ElseIf sColTypes(j) = "s" Then
                        sSQL = sSQL & sValue & ","
                    Else
                        sSQL = sSQL & "'" & sValue & "',"
                    End If
                Next
                ' Drops the final comma and closes this row's VALUES list.
                sSQL = Mid(sSQL, 1, Len(sSQL) - 1) & ") "
            Next
            ' After all INSERTs the same batch runs CO_tgpReceivingsPasteImport, which returns its
            ' message through the @ERRORMSG output parameter added below. With no data rows the
            ' batch holds only this call.
            sSQL += "EXEC CO_tgpReceivingsPasteImport @ERRORMSG OUTPUT"
            sSQL += " "
            sSQL += " SET NOCOUNT OFF"

            ' In window mode the window's save runs before the batch, while the window still holds
            ' the document the staged rows name.
            If iUseWindowDoc = 1 Then CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.SaveButton.RunValidate()
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            cmd.CommandType = CommandType.Text
            ' Both staging tables are emptied first, so rows left from an earlier paste cannot
            ' reach the import.
            cmd.CommandText = "DELETE FROM CO_tgpReceivingsPaste"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM CO_tgpReceivingsPasteErrors"
            cmd.ExecuteNonQuery()
            cmd.CommandText = sSQL
            ' The output parameter is NVarChar of 255 characters; its value is read once
            ' ExecuteNonQuery returns.
            cmd.Parameters.Add("@ERRORMSG", SqlDbType.NVarChar, 255)
            cmd.Parameters("@ERRORMSG").Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            ' A DBNull output gives an empty string from ToString, which the check below treats as
            ' no message.
            sResult = cmd.Parameters("@ERRORMSG").Value.ToString
            ' The staging table is cleared again after the import, so its rows exist only for the
            ' span of one paste.
            cmd.CommandText = "DELETE FROM CO_tgpReceivingsPaste"
            cmd.ExecuteNonQuery()

            ' Any returned text is shown to the user and the clipboard is cleared, so the same
            ' content cannot be pasted again without copying it anew.
            If sResult.Trim <> "" Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(sResult.Trim, "CO_advMessage.CO_Posting_Error", _
                        0, 0, _
                        "", Color.LimeGreen, _
                        "CO_advMessage.CO_NO_BUTTON_TEXT")
                Clipboard.Clear()
            End If
            ' Writes the type and receipt number read at the start back into the window,
            ' validating each, then focuses and validates the vendor document number, so the
            ' window acts on the same document as before the paste.
            If iUseWindowDoc = 1 Then
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopType.Value = CShort(iDocType)
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopType.RunValidate()
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.Value = sDocNo.TrimEnd
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.RunValidate()
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorDocumentNumber.Focus()
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorDocumentNumber.RunValidate()
            End If
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Paste error: " & ex.Message & " Counter = " & j.ToString(), "CO_advMessage.CO_TITANIUMGP_TEMPLATE_TEXT", _
           0, 0, _
           "", Color.Red, _
           "CO_advMessage.CO_NO_BUTTON_TEXT")
            CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopType.Value = CShort(iDocType)
            CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopType.RunValidate()
            CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.Value = sDocNo.TrimEnd
            CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.RunValidate()
            CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorDocumentNumber.Focus()
            CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorDocumentNumber.RunValidate()
        End Try
' Target of every early exit; jumping here skips the staging cleanup and the window restore.
ExitSub:
    End Sub
End Class
End Namespace
