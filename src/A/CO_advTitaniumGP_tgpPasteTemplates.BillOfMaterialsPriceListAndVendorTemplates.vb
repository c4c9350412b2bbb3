' Three shared routines each build an HTML template as one string and place it on the clipboard
' through CO_HtmlToClipBoard. The string is assembled from shared markup fragments (cell, row and
' table tags, and input-box snippets). Each routine first clears the clipboard, then writes a
' header that carries the executing assembly's version and ends with hPageSplitter, then appends
' nested tables of label and input cells. The vendor maintenance template adds extra cells when
' CO_TemplateExtended is True. On any exception, each routine passes the exception and the partial
' markup to HandleException and rethrows, so the caller still sees the failure.
Namespace A

    Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

        ''' <summary>
        ''' Builds the bill of materials template. Its header is a literal tag, the
        ''' CO_sWNBillOfMaterials value, a second literal and the assembly version. Its body is a
        ''' single row in which label cells and input cells alternate.
        ''' </summary>
        Public Shared Sub CO_GetBillOfMaterialsTemplate()
            Dim sHtml As String
            Try


                ' The clipboard is cleared before the build starts, so if the build throws, no
                ' earlier template is left on the clipboard.
                Clipboard.Clear()

                sHtml = "Titanium Template[7.5]" & CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials & "ndbcpvc32" & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & hPageSplitter

                sHtml = sHtml & hBodyStart & vbCrLf
                sHtml = sHtml & hTableMainstart
                sHtml = sHtml & hTr & hTdMainStart
                sHtml = sHtml & hTableMainStart
                sHtml = sHtml & hTableStart
                ' Each label cell is followed directly by its input cell in the same row, so each
                ' pair must be moved as a unit to keep a label beside its box.
                sHtml = sHtml & hTD & "Site ID:" & hTdEnd
                sHtml = sHtml & hTD & hTextBoxSite & hTdEnd
                sHtml = sHtml & hTD & "VendNum" & hTDend
                sHtml = sHtml & hTD & hTextBoxVend & hTDend
                sHtml = sHtml & hTD & "VendPN" & hTDend
                sHtml = sHtml & hTD & hTextBoxVendItem & hTDend
                sHtml = sHtml & hTD & "Comp Name" & hTDend
                sHtml = sHtml & hTD & hTextBoxComp & hTDend
                sHtml = sHtml & hTD & "CompCategory" & hTDend
                sHtml = sHtml & hTD & hTextBoxCat & hTDend
                sHtml = sHtml & hTD & "Location:" & hTDend
                sHtml = sHtml & hTD & hTextBoxLoc & hTDend
                sHtml = sHtml & hTD & "Priority:" & hTDend
                sHtml = sHtml & hTD & hTextBoxPriority & hTDend

                sHtml = sHtml & hTD & hTextBoxPriority & hTDend
                sHtml = sHtml & hTD & hTextBoxPriority & hTDend

                sHtml = sHtml & hTD & "Mounting Type:" & hTDend
                sHtml = sHtml & hTD & hTextBoxMountType & hTDend
                ' Mounting Type has two input cells after its label: the mount-type box and the
                ' how-mounting box.
                sHtml = sHtml & hTD & hTextBoxHowMounting & hTDend

                ' Closes the inner field table. The tags that follow unwind the wrapper cell and
                ' row, then add a second row holding hTdMainVar.
                sHtml = sHtml & hTableEnd

                sHtml = sHtml & hTDEnd
                sHtml = sHtml & hTrEnd
                sHtml = sHtml & hTrStart
                sHtml = sHtml & hTD & hTdMainVar & hTdEnd
                sHtml = sHtml & hTDEnd
                sHtml = sHtml & hTrEnd
                sHtml = sHtml & hTableMainEnd
                ' hTableMainEnd appears twice here to match the two hTableMainStart openings near
                ' the top. hBodyEnd then closes the body.
                sHtml = sHtml & hTableMainEnd + hBodyEnd
                ' This line is reached only if the whole string was built without an exception.
                CO_HtmlToClipBoard(sHtml)

            Catch ex As Exception
                ' Passes the partly built markup so the log shows how far construction got; sHtml is
                ' Nothing if the failure came before its first assignment. Throw rethrows with the
                ' original stack trace.
                HandleException(ex, sHtml)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Builds the item price list template. It has one row with a label cell and four
        ''' instruction cells, and no input boxes.
        ''' </summary>
        Public Shared Sub CO_GetItemPriceListTemplate()
            Dim sHtml As String
            Try

                Clipboard.Clear()

                ' Unlike the bill of materials header, this header begins with hPageHTML and
                ' hBodyStart. hBodyStart is appended again after the splitter.
                sHtml = hPageHTML & hBodyStart & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & hPageSplitter

                sHtml = sHtml & hBodyStart & vbCrLf
                sHtml = sHtml & hTableMainstart
                sHtml = sHtml & hTr & hTdMainStart
                sHtml = sHtml & hTableMainStart  'start a second table
                sHtml = sHtml & hTableStart
                ' The instruction cells state the lookup rules: enter one item per table, and
                ' expect component data from Get Item or Get Vendor only in the cases described.
                sHtml = sHtml & hTD & "Enter Vendor Part Number:" & hTDEnd
                sHtml = sHtml & hTD & "Enter only ONE ITEM number at a time into this table" & hTDEnd
                sHtml = sHtml & hTD & "If an Item Number is given then Get Item and Vendor Part Number will return data" & hTDEnd
                sHtml = sHtml & hTD & "If a Vendor PartNumber is given then Get Item will NOT return data on the available COMPS" & hTDEnd
                sHtml = sHtml & hTD & "If ONLY an Item is given then Get Vendor will NOT return data on the available COMPS" & hTDEnd

                sHtml = sHtml & hTableEnd
                sHtml = sHtml & hTDEnd
                sHtml = sHtml & hTrEnd
                sHtml = sHtml & hTrStart
                sHtml = sHtml & hTD & hTdMainVar & hTdEnd
                sHtml = sHtml & hTDEnd
                sHtml = sHtml & hTrEnd
                sHtml = sHtml & hTableMainEnd
                sHtml = sHtml & hTableMainEnd + hBodyEnd

                CO_HtmlToClipBoard(sHtml)

            Catch ex As Exception
                HandleException(ex, sHtml)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Builds the vendor maintenance template. A row of nine column labels is followed by a row
        ''' of nine matching input boxes, then by a row of label/input pairs. Both data rows gain
        ''' extra cells when CO_TemplateExtended is True.
        ''' </summary>
        Public Shared Sub CO_GetVendorMaintenanceTemplate()
            Dim sHtml As String
            Try

                Clipboard.Clear()

                sHtml = hPageHTML & hBodyStart & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & hPageSplitter

                sHtml = sHtml & hBodyStart & vbCrLf
                sHtml = sHtml & hTableMainstart
                sHtml = sHtml & hTr & hTdMainStart
                sHtml = sHtml & hTableMainStart  'start a second table
                sHtml = sHtml & hTableStart
                ' These labels line up by position with the input boxes in the next row: Site ID
                ' over the site box, VendorID over the vendor box, and so on. Adding a column
                ' needs a new entry in both rows.
                sHtml = sHtml & hTD & "Site ID:" & hTDEnd
                sHtml = sHtml & hTD & "VendorID" & hTDEnd
                sHtml = sHtml & hTD & "VendPN" & hTDEnd
                sHtml = sHtml & hTD & "Comp Name:" & hTDEnd
                sHtml = sHtml & hTD & "RcptLeadTime" & hTDEnd
                sHtml = sHtml & hTD & "MofQ" & hTDEnd
                sHtml = sHtml & hTD & "VCode" & hTDEnd
                sHtml = sHtml & hTD & "Currency" & hTDEnd
                sHtml = sHtml & hTD & "US_PurchasedBy" & hTDEnd
                sHtml = sHtml & hTDEnd
                sHtml = sHtml & hTrEnd

                sHtml = sHtml & hTrStart
                sHtml = sHtml & hTD & hTextBoxSite & hTDEnd
                sHtml = sHtml & hTD & hTextBoxVend & hTDEnd
                sHtml = sHtml & hTD & hTextBoxVendAlpha & hTDEnd
                sHtml = sHtml & hTD & hTextBoxVendComp & hTDEnd
                sHtml = sHtml & hTD & hTextBoxRLeadTime & hTDEnd
                sHtml = sHtml & hTD & hTextBoxMin & hTDEnd
                sHtml = sHtml & hTD & hTextBoxVcode & hTDEnd
                sHtml = sHtml & hTD & hTextBoxCurr & hTDEnd
                sHtml = sHtml & hTD & hTextBoxPurchBy & hTDEnd

                ' The flag is read at build time. When it is True, fourteen cells (label/value
                ' pairs) are added after the nine inputs, so this row holds 23 cells instead of 9.
                ' The "false" and "False" cells are fixed text, not input boxes.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True Then
                    sHtml = sHtml & hTD & "OpenPO" & hTDEnd
                    sHtml = sHtml & hTD & hTextBoxMin & hTDEnd
                    sHtml = sHtml & hTD & "VendID" & hTDEnd
                    sHtml = sHtml & hTD & hTextBoxVend & hTDEnd
                    sHtml = sHtml & hTD & "QIsBlanket" & hTDEnd
                    sHtml = sHtml & hTD & "false" & hTDEnd
                    sHtml = sHtml & hTD & "BlnktUnlmtdQty" & hTDEnd
                    sHtml = sHtml & hTD & "False" & hTDEnd
                    sHtml = sHtml & hTD & "BlnktMaxLinePrice" & hTDEnd
                    sHtml = sHtml & hTD & "False" & hTDEnd
                    sHtml = sHtml & hTD & "BlnktMaxLineQnty" & hTDEnd
                    sHtml = sHtml & hTD & "False" & hTDEnd
                    sHtml = sHtml & hTD & "US_BlnktMaxOrdValue" & hTDEnd
                    sHtml = sHtml & hTD & hTextBoxVcode & hTDEnd

                End If
                sHtml = sHtml & hTrEnd
                sHtml = sHtml & hTrStart


                ' Unlike the rows above, this row places each label directly before its input box
                ' instead of using column headers. It has 12 cells.
                sHtml = sHtml & hTD & "RcptWHSE" & hTDEnd
                sHtml = sHtml & hTD & hTextBoxLoc & hTDEnd
                sHtml = sHtml & hTD & "AllowBPC" & hTDEnd
                sHtml = sHtml & hTD & hTextBoxPriority & hTDEnd
                sHtml = sHtml & hTD & "AllowPOS" & hTDEnd
                sHtml = sHtml & hTD & hTextBoxMeas & hTDEnd
                sHtml = sHtml & hTD & "MnLTostck" & hTDEnd
                sHtml = sHtml & hTD & hTextBoxMinLeadTime & hTDEnd
                sHtml = sHtml & hTD & "UMOfMltp" & hTDEnd
                sHtml = sHtml & hTD & hTextBoxMounting & hTDEnd
                sHtml = sHtml & hTD & "UMSN" & hTDEnd
                sHtml = sHtml & hTD & hTextBoxUMofQ & hTDEnd
                ' The flag is checked again for this row. When it is True, ten cells are added,
                ' giving 22 in all. The empty value cells are left blank for the user to fill in.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True Then
                    sHtml = sHtml & hTD & "Taxable" & hTDEnd
                    sHtml = sHtml & hTD & "1" & hTDEnd
                    sHtml = sHtml & hTD & "Tax Schedule 1" & hTDEnd
                    sHtml = sHtml & hTD & "" & hTDEnd

                    sHtml = sHtml & hTD & "Default Shipping Method" & hTDEnd
                    sHtml = sHtml & hTD & "" & hTDEnd

                    sHtml = sHtml & hTD & "Shipping Instructions" & hTDEnd
                    sHtml = sHtml & hTD & "" & hTDEnd
                    sHtml = sHtml & hTD & "Code" & hTDEnd
                    sHtml = sHtml & hTD & hTextBoxVendItem & hTDEnd
                End If
                sHtml = sHtml & hTDEnd
                sHtml = sHtml & hTrEnd
                sHtml = sHtml & hTableMainEnd
                ' The two hTableMainEnd tags close the two wrapper tables opened at the start, and
                ' hBodyEnd closes the body.
                sHtml = sHtml & hTableMainEnd + hBodyEnd

                ' The finished markup is copied to the clipboard only after both rows have been
                ' built without an exception.
                CO_HtmlToClipBoard(sHtml)

            Catch ex As Exception
                ' The partial markup is logged with the exception before it is rethrown, the same
                ' way as in the other two routines.
                HandleException(ex, sHtml)
                Throw
            End Try
        End Sub
    End Class
End Namespace
