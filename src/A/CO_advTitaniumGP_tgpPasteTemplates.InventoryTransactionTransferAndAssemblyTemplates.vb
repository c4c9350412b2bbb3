' Builds four text templates, one for each of four windows whose names come from constants in
' CO_advTitaniumGP_TitaniumGP. Each one clears the clipboard and then builds the text in a fixed
' order: a Module header, a step list between <Start> and <End>, a block of '; amzn' detail-column
' lines, and closing tags. The finished string is passed to CO_HtmlToClipBoard. The flags
' CO_TemplateMultiDocument and CO_TemplateExtended and the CO_HasMultiBin() check choose which
' steps and columns the first three templates contain, and the assembly template reads none of
' them. Every method hands any exception and the partly built text to CO_ReportAnErrorRentry, then
' rethrows the exception.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Dexterity.Bridge
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

    ''' <summary>
    ''' Builds the template for the window named by CO_sWNItemTransactionEntry.
    ''' CO_TemplateMultiDocument picks the loop form and adds the due-date and New-button steps.
    ''' CO_TemplateExtended adds serial/lot steps and ten columns. CO_HasMultiBin() only counts when
    ''' CO_TemplateExtended is also on, because both multi-bin checks sit inside its branches.
    ''' </summary>
    Public Shared Sub CO_GetInventoryTransactionTemplate()
        ' Declared without a value, so if Clipboard.Clear throws, the Catch passes Nothing as the
        ' text to the error report.
        Dim htmlCode As String
        Try
            ' Clipboard.Clear only works on a single-threaded apartment thread and throws
            ' otherwise; that exception goes to the Catch below before any text has been built.
            System.Windows.Forms.Clipboard.Clear()  'Clear the clipboard

            ' The Name attribute and the Call Window step two lines down read the same constant,
            ' so they always name the same window. Version is the executing assembly's four-part
            ' version string.
            htmlCode = "<Module Name = """ + CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry + """ Version = """ + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString + """>" & vbCrLf
            htmlCode = htmlCode + "<Start>           " + vbCrLf
            htmlCode = htmlCode + "Call Window """ + CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry + """" & vbCrLf
            htmlCode = htmlCode + "<AsOfDate> = [System Date]" & vbCrLf
            ' Multi-document templates open with While (1 = 1), which is closed by the Until and
            ' Loop lines written later under the same flag; otherwise the step list opens with Do.
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument) Then
                htmlCode = htmlCode + "While (1 = 1)" & vbCrLf
            Else
                htmlCode = htmlCode + "Do" & vbCrLf
            End If
            ' From here each field step uses the same bracketed name on both sides of the equals
            ' sign, unlike AsOfDate, which is set from [System Date].
            htmlCode = htmlCode + "<Whse# 1> = <Whse# 1>" + vbCrLf
            htmlCode = htmlCode + "<trnsfrTo#> = <trnsfrTo#>" + vbCrLf
            htmlCode = htmlCode + "<ItemNmbr 1> = <ItemNmbr 1> Tab <PointerToItemNumber 1>" & vbCrLf
            ' The due-date step appears only for multi-document templates and comes after the item
            ' number, whereas the in-transit and assembly templates always put it right after
            ' AsOfDate.
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument) Then htmlCode = htmlCode + "<Due Date> = <Due Date>" & vbCrLf
            htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            htmlCode = htmlCode + "<ShipDate> = <ShipDate>" & vbCrLf
            htmlCode = htmlCode + "<ArrivDate> = <ArrivDate>" & vbCrLf
            htmlCode = htmlCode + "<Qty To Produce> = <Qty To Produce>" & vbCrLf
            ' Adds a serial/lot popup, a Select click and six Expand popups, and multi-bin adds
            ' three more popups plus the bin-quantity step. Counting the Expand popup written
            ' before ShipDate, the step list holds 1 popup without Extended, 7 with Extended alone
            ' and 10 with Extended and multi-bin.
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended) Then
                htmlCode = htmlCode + "Call Popup Window ""Select Serial/Lot Numbers""" & vbCrLf
                htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""Select""" & vbCrLf
                htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
                htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
                htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
                htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
                htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
                htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
                If CO_advTitaniumGP_TitaniumGP.CO_HasMultiBin() Then
                    htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
                    htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
                    htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
                    htmlCode = htmlCode + "<Enter Bin Quantities> = <Enter Bin Quantities>" & vbCrLf
                End If
            End If
            ' The serial/lot step and the OK click are written whatever the flags hold, so every
            ' transaction step list ends its entry this way.
            htmlCode = htmlCode + "<Enter Serial/Lot Numbers> = <Enter Serial/Lot Numbers>" & vbCrLf
            htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""OK""" + vbCrLf
            ' The multi-document tail clicks New and then writes the Until condition, a serial/lot
            ' popup and Loop, which closes the While opened above.
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument) Then
                htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""New""" + vbCrLf
                htmlCode = htmlCode + "Until (Button is ""Close"" Or Error is ""True"")" + vbCrLf
                htmlCode = htmlCode + "Call Popup Window ""Select Serial/Lot Numbers""" & vbCrLf
                htmlCode = htmlCode + "Loop" + vbCrLf
                htmlCode = htmlCode & " " & vbCrLf
            End If
            htmlCode = htmlCode + "<End>             " + vbCrLf

            '-------------------------------DETAIL COLUMNS-------------------------------------------
            '"Table Name"
            '"Table Entry Field"
            '"Scroll Window Field"
            htmlCode = htmlCode + "; amzn ""Recv Site"", ""Recv Site"", ""Recv Site""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""From Site"", ""From Site"", ""FromSite""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Qty"", ""Qty"", ""Qty""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Lot #"", ""Lot #"", ""Lot #""" & vbCrLf
            ' Ten columns follow the four base ones here, and multi-bin adds three more inside
            ' this branch. The block therefore has 4, 14 or 17 lines, and multi-bin without
            ' Extended adds none.
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended) Then
                htmlCode = htmlCode + "; amzn ""Mfg Date"", ""Mfg Date"", ""Mfg Date""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Expiry Date"", ""Expiry Date"", ""Expiry Date""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Serial/Lot Qty"", ""Serial/Lot Qty"", ""Serial/Lot Qty""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""UOM"", ""UOM"", ""UOM""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Item Desc"", ""Item Desc"", ""Item Desc""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Bin"", ""Bin"", ""Bin""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Comment"", ""Comment"", ""Comment""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Create SN Lot Numbers"", ""Create SN Lot Numbers"", ""Create SN Lot Numbers""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Create BIN Lot Numbers"", ""Create BIN Lot Numbers"", ""Create BIN Lot Numbers""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Qty To Produce"", ""Qty To Produce"", ""Qty To Produce""" & vbCrLf
                If CO_advTitaniumGP_TitaniumGP.CO_HasMultiBin() Then
                    htmlCode = htmlCode + "; amzn ""Qty Assigned To Bins"", ""Qty Assigned To Bins"", ""Qty Assigned To Bins""" & vbCrLf
                    htmlCode = htmlCode + "; amzn ""Enter Bin Quantities"", ""Enter Bin Quantities"", ""Enter Bin Quantities""" & vbCrLf
                    htmlCode = htmlCode + "; amzn ""Serial/Lot Numbers"", ""Serial/Lot Numbers"", ""Serial/Lot Numbers""" & vbCrLf
                End If
            End If
            '----------------------------------------------------------------------------------------

            htmlCode = htmlCode + "</Module>" & vbCrLf & "</ActionPack>" & vbCrLf
            ' The finished string, closing tags included, goes to CO_HtmlToClipBoard; if any
            ' earlier step threw, this call is skipped.
            CO_HtmlToClipBoard(htmlCode)
        Catch ex As System.Exception
            ' The exception and whatever text was built so far go to CO_ReportAnErrorRentry. A
            ' bare Throw then rethrows the same exception with its original stack trace, so the
            ' caller still sees the failure.
            CO_ReportAnErrorRentry(ex, htmlCode)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds the template for the window named by CO_sWNItemTransferEntry, with the same header,
    ''' loop opening and multi-document tail as the transaction template. Here CO_HasMultiBin() acts
    ''' on its own, outside the Extended branches, in both the steps and the columns.
    ''' </summary>
    Public Shared Sub CO_GetInventoryTransferTemplate()
        Dim htmlCode As String
        Try
            System.Windows.Forms.Clipboard.Clear()  'Clear the clipboard

            htmlCode = "<Module Name = """ + CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry + """ Version = """ + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString + """>" & vbCrLf
            htmlCode = htmlCode + "<Start>           " + vbCrLf
            htmlCode = htmlCode + "Call Window """ + CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry + """" & vbCrLf
            htmlCode = htmlCode + "<AsOfDate> = [System Date]" & vbCrLf
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument) Then
                htmlCode = htmlCode + "While (1 = 1)" & vbCrLf
            Else
                htmlCode = htmlCode + "Do" & vbCrLf
            End If
            htmlCode = htmlCode + "<Whse# 1> = <Whse# 1>" + vbCrLf
            htmlCode = htmlCode + "<trnsfrTo#> = <trnsfrTo#>" + vbCrLf
            htmlCode = htmlCode + "<ItemNmbr 1> = <ItemNmbr 1> Tab <PointerToItemNumber 1>" & vbCrLf
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument) Then htmlCode = htmlCode + "<Due Date> = <Due Date>" & vbCrLf
            ' The step list has three Expand popups always, two more with CO_TemplateExtended and
            ' one more with multi-bin, so 3, 4, 5 or 6 in total.
            htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            htmlCode = htmlCode + "<ShipDate> = <ShipDate>" & vbCrLf
            htmlCode = htmlCode + "<ArrivDate> = <ArrivDate>" & vbCrLf
            htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended) Then
                htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
                htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_HasMultiBin() Then htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            ' With CO_TemplateExtended, the Select click comes after all the Expand popups and
            ' just before OK.
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended) Then htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""Select""" & vbCrLf
            htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""OK""" + vbCrLf
            ' Unlike the transaction template, this tail has no serial/lot popup between Until and
            ' Loop.
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument) Then
                htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""New""" + vbCrLf
                htmlCode = htmlCode + "Until (Button is ""Close"" Or Error is ""True"")" + vbCrLf
                htmlCode = htmlCode + "Loop" + vbCrLf
                htmlCode = htmlCode & " " & vbCrLf
            End If
            htmlCode = htmlCode + "<End>             " + vbCrLf
            ' An extra blank line separates <End> from the column block, which the transaction
            ' template does not write.
            htmlCode = htmlCode & " " & vbCrLf

            '-------------------------------DETAIL COLUMNS-------------------------------------------
            '"Table Name"
            '"Table Entry Field"
            '"Scroll Window Field"
            htmlCode = htmlCode + "; amzn ""Recv Site"", ""Recv Site"", ""Recv Site""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Lot #"", ""Lot #"", ""Lot #""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Qty"", ""Qty"", ""Qty""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""UOM"", ""UOM"", ""UOM""" & vbCrLf
            ' Multi-bin adds these two columns apart from the Extended ones. The block has 5 lines
            ' with neither flag, 7 with multi-bin only, 10 with Extended only and 12 with both.
            If CO_advTitaniumGP_TitaniumGP.CO_HasMultiBin() Then
                htmlCode = htmlCode + "; amzn ""Qty Assigned To Bins"", ""Qty Assigned To Bins"", ""Qty Assigned To Bins""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Mfg Date"", ""Mfg Date"", ""Mfg Date""" & vbCrLf
            End If
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended) Then
                htmlCode = htmlCode + "; amzn ""Expiry Date"", ""Expiry Date"", ""Expiry Date""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Item Desc"", ""Item Desc"", ""Item Desc""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Expiration Date"", ""Expiration Date"", ""Expiration Date""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Serial/Lot Numbers"", ""Serial/Lot Numbers"", ""Serial/Lot Numbers""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Serial/Lot Qty"", ""Serial/Lot Qty"", ""Serial/Lot Qty""" & vbCrLf
            End If
            ' Bin is written after every conditional column whatever the flags hold, so it always
            ' ends the block.
            htmlCode = htmlCode + "; amzn ""Bin"", ""Bin"", ""Bin""" & vbCrLf
            '----------------------------------------------------------------------------------------

            htmlCode = htmlCode + "</Module>" & vbCrLf & "</ActionPack>" & vbCrLf
            CO_HtmlToClipBoard(htmlCode)
        Catch ex As System.Exception
            CO_ReportAnErrorRentry(ex, htmlCode)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds the template for the window named by CO_sWNInTransit. CO_TemplateExtended is never
    ''' read here, and the step list has no While or Do line; only CO_HasMultiBin() and
    ''' CO_TemplateMultiDocument change the output.
    ''' </summary>
    Public Shared Sub CO_GetInTransitTransferTemplate()
        Dim htmlCode As String
        Try
            System.Windows.Forms.Clipboard.Clear()  'Clear the clipboard

            htmlCode = "<Module Name = """ + CO_advTitaniumGP_TitaniumGP.CO_sWNInTransit + """ Version = """ + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString + """>" & vbCrLf
            htmlCode = htmlCode + "<Start>           " + vbCrLf
            htmlCode = htmlCode + "Call Window """ + CO_advTitaniumGP_TitaniumGP.CO_sWNInTransit + """" & vbCrLf
            htmlCode = htmlCode + "<AsOfDate> = [System Date]" & vbCrLf
            ' Due Date is set on every call and comes before the warehouse and item steps, unlike
            ' the multi-document-only due-date step in the two templates above.
            htmlCode = htmlCode + "<Due Date> = <Due Date>" & vbCrLf
            htmlCode = htmlCode + "<Whse# 1> = <Whse# 1>" + vbCrLf
            htmlCode = htmlCode + "<trnsfrTo#> = <trnsfrTo#>" + vbCrLf
            htmlCode = htmlCode + "<ItemNmbr 1> = <ItemNmbr 1> Tab <PointerToItemNumber 1>" & vbCrLf
            htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            htmlCode = htmlCode + "<ShipDate> = <ShipDate>" & vbCrLf
            htmlCode = htmlCode + "<ArrivDate> = <ArrivDate>" & vbCrLf
            ' The step list has two Expand popups, or three when CO_HasMultiBin() is true.
            htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            If CO_advTitaniumGP_TitaniumGP.CO_HasMultiBin() Then
                htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            End If
            htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""OK""" + vbCrLf
            ' With multi-document on, the New click, the Until condition and Loop are appended in
            ' the same order as in the transfer template.
            If (CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument) Then
                htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""New""" + vbCrLf
                htmlCode = htmlCode + "Until (Button is ""Close"" Or Error is ""True"")" + vbCrLf
                htmlCode = htmlCode + "Loop" + vbCrLf
                htmlCode = htmlCode & " " & vbCrLf
            End If
            htmlCode = htmlCode + "<End>             " + vbCrLf

            '-------------------------------DETAIL COLUMNS-------------------------------------------
            '"Table Name"
            '"Table Entry Field"
            '"Scroll Window Field"
            htmlCode = htmlCode + "; amzn ""Recv Site"", ""Recv Site"", ""Recv Site""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Comment"", ""Comment"", ""Comment""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Qty"", ""Qty"", ""Qty""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Mfg Date"", ""Mfg Date"", ""Mfg Date""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Expiry Date"", ""Expiry Date"", ""Expiry Date""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Lot #"", ""Lot #"", ""Lot #""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""UOM"", ""UOM"", ""UOM""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Item Desc"", ""Item Desc"", ""Item Desc""" & vbCrLf
            ' Apart from this multi-bin pair, the column block is fixed: 11 lines without
            ' multi-bin, or 13 with the two bin columns placed before Bin.
            If CO_advTitaniumGP_TitaniumGP.CO_HasMultiBin() Then
                htmlCode = htmlCode + "; amzn ""Qty Assigned To Bins"", ""Qty Assigned To Bins"", ""Qty Assigned To Bins""" & vbCrLf
                htmlCode = htmlCode + "; amzn ""Enter Bin Quantities"", ""Enter Bin Quantities"", ""Enter Bin Quantities""" & vbCrLf
            End If
            htmlCode = htmlCode + "; amzn ""Bin"", ""Bin"", ""Bin""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Expiration Date"", ""Expiration Date"", ""Expiration Date""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Serial/Lot Numbers"", ""Serial/Lot Numbers"", ""Serial/Lot Numbers""" & vbCrLf
            '----------------------------------------------------------------------------------------

            htmlCode = htmlCode + "</Module>" & vbCrLf & "</ActionPack>" & vbCrLf
            CO_HtmlToClipBoard(htmlCode)
        Catch ex As System.Exception
            CO_ReportAnErrorRentry(ex, htmlCode)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds the template for the window named by CO_sWNAssemblyEntry. No flag and no
    ''' CO_HasMultiBin() result is read, so apart from the window name and version the text is the
    ''' same on every call.
    ''' </summary>
    Public Shared Sub CO_GetAssemblyEntryTemplate()
        Dim htmlCode As String
        Try
            System.Windows.Forms.Clipboard.Clear()  'Clear the clipboard

            htmlCode = "<Module Name = """ + CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry + """ Version = """ + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString + """>" & vbCrLf
            htmlCode = htmlCode + "<Start>           " + vbCrLf
            htmlCode = htmlCode + "Call Window """ + CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry + """" & vbCrLf
            htmlCode = htmlCode + "<AsOfDate> = [System Date]" & vbCrLf
            htmlCode = htmlCode + "<Due Date> = <Due Date>" & vbCrLf
            htmlCode = htmlCode + "<Whse# 1> = <Whse# 1>" + vbCrLf
            htmlCode = htmlCode + "<trnsfrTo#> = <trnsfrTo#>" + vbCrLf
            htmlCode = htmlCode + "<ItemNmbr 1> = <ItemNmbr 1> Tab <PointerToItemNumber 1>" & vbCrLf
            htmlCode = htmlCode + "<Qty To Produce> = <Qty To Produce>" & vbCrLf
            ' After quantity, the script sets the serial/lot and bin lot-number creation fields.
            ' It then alternates serial/lot popups with the serial/lot number, quantity,
            ' expiration date and bin lot-number steps before clicking OK.
            htmlCode = htmlCode + "<Create SN Lot Numbers> = <Create SN Lot Numbers>" & vbCrLf
            htmlCode = htmlCode + "<Create BIN Lot Numbers> = <Create BIN Lot Numbers>" & vbCrLf
            htmlCode = htmlCode + "Call Popup Window ""Select Serial/Lot Numbers""" & vbCrLf
            htmlCode = htmlCode + "<Enter Serial/Lot Numbers> = <Enter Serial/Lot Numbers>" & vbCrLf
            htmlCode = htmlCode + "<Serial/Lot Qty> = <Serial/Lot Qty>" & vbCrLf
            htmlCode = htmlCode + "Call Popup Window ""Select Serial/Lot Numbers""" & vbCrLf
            htmlCode = htmlCode + "<Expiration Date> = <Expiration Date>" & vbCrLf
            htmlCode = htmlCode + "Call Popup Window ""Select Serial/Lot Numbers""" & vbCrLf
            htmlCode = htmlCode + "<Create BIN Lot Numbers> = <Create BIN Lot Numbers>" & vbCrLf
            htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""OK""" + vbCrLf
            ' The Until condition is written ahead of the bin-quantity, Select, Materials Used and
            ' New steps, and Loop follows New, whatever the multi-document flag holds.
            htmlCode = htmlCode + "Until (Button is ""Close"" Or Error is ""True"")" + vbCrLf
            htmlCode = htmlCode + "<Enter Bin Quantities> = <Enter Bin Quantities>" & vbCrLf
            htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""Select""" & vbCrLf
            htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""Materials Used""" & vbCrLf
            htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""Select""" & vbCrLf
            htmlCode = htmlCode + "Call Popup Window ""Expand All Scrolling Windows""" & vbCrLf
            htmlCode = htmlCode + "Call Event ""OnClick"" to Button ""New""" + vbCrLf
            htmlCode = htmlCode + "Loop" + vbCrLf
            htmlCode = htmlCode + "<End>             " + vbCrLf

            '-------------------------------DETAIL COLUMNS-------------------------------------------
            '"Table Name"
            '"Table Entry Field"
            '"Scroll Window Field"
            htmlCode = htmlCode + "; amzn ""Qty"", ""Qty"", ""Qty""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Lot #"", ""Lot #"", ""Lot #""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Expiry Date"", ""Expiry Date"", ""Expiry Date""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""Bin"", ""Bin"", ""Bin""" & vbCrLf
            htmlCode = htmlCode + "; amzn ""UOM"", ""UOM"", ""UOM""" & vbCrLf
            '----------------------------------------------------------------------------------------

            htmlCode = htmlCode + "</Module>" & vbCrLf & "</ActionPack>" & vbCrLf
            CO_HtmlToClipBoard(htmlCode)
        Catch ex As System.Exception
            CO_ReportAnErrorRentry(ex, htmlCode)
            Throw
        End Try
    End Sub

End Class
End Namespace
