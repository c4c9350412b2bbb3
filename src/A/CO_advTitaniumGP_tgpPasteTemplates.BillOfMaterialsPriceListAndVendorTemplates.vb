Namespace A

    Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

        ''' <summary>
        ''' Puts the bill-of-materials template on the clipboard.
        ''' </summary>
        Public Shared Sub CO_GetBillOfMaterialsTemplate()
            Dim ls As String
            Try


                ' Clearing first means a failure while building leaves the clipboard empty rather
                ' than holding an earlier template. Clipboard calls need an STA thread.
                Clipboard.Clear()

                ' Header line ahead of hPageSplitter: the template marker, the bill-of-materials
                ' name, a fixed tag and the running assembly version, so pasted data can be
                ' matched to the template that produced it.
                ls = "Titanium Template[7.5]" & CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials & "ndbcpvc32" & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & hPageSplitter

                ls = ls & hBodyStart & vbCrLf
                ls = ls & hTableMainstart
                ls = ls & hTr & hTdMainStart
                ls = ls & hTableMainStart
                ls = ls & hTableStart
                ' Labels and input boxes alternate within a single row: a label cell, then its
                ' box.
                ls = ls & hTD & "Site ID:" & hTdEnd
                ls = ls & hTD & hTextBoxSite & hTdEnd
                ls = ls & hTD & "VendNum" & hTDend
                ls = ls & hTD & hTextBoxVend & hTDend
                ls = ls & hTD & "VendPN" & hTDend
                ls = ls & hTD & hTextBoxVendItem & hTDend
                ls = ls & hTD & "Comp Name" & hTDend
                ls = ls & hTD & hTextBoxComp & hTDend
                ls = ls & hTD & "CompCategory" & hTDend
                ls = ls & hTD & hTextBoxCat & hTDend
                ls = ls & hTD & "Location:" & hTDend
                ls = ls & hTD & hTextBoxLoc & hTDend
                ls = ls & hTD & "Priority:" & hTDend
                ls = ls & hTD & hTextBoxPriority & hTDend

                ls = ls & hTD & hTextBoxPriority & hTDend
                ls = ls & hTD & hTextBoxPriority & hTDend

                ls = ls & hTD & "Mounting Type:" & hTDend
                ls = ls & hTD & hTextBoxMountType & hTDend
                ls = ls & hTD & hTextBoxHowMounting & hTDend

                ls = ls & hTableEnd

                ls = ls & hTDEnd
                ls = ls & hTrEnd
                ls = ls & hTrStart
                ls = ls & hTD & hTdMainVar & hTdEnd
                ls = ls & hTDEnd
                ls = ls & hTrEnd
                ls = ls & hTableMainEnd
                ls = ls & hTableMainEnd + hBodyEnd
                ' The markup goes to the clipboard only after it is fully built.
                CO_HtmlToClipBoard(ls)

            Catch ex As Exception
                ' Passes the partly built markup so the log shows how far construction got; ls is
                ' Nothing if the failure came before its first assignment. Throw rethrows with the
                ' original stack trace.
                HandleException(ex, ls)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Puts the item price list template on the clipboard.
        ''' </summary>
        Public Shared Sub CO_GetItemPriceListTemplate()
            Dim ls As String
            Try

                Clipboard.Clear()

                ' The version follows the body start, ahead of the splitter.
                ls = hPageHTML & hBodyStart & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & hPageSplitter

                ls = ls & hBodyStart & vbCrLf
                ls = ls & hTableMainstart
                ls = ls & hTr & hTdMainStart
                ls = ls & hTableMainStart  'start a second table
                ls = ls & hTableStart
                ls = ls & hTD & "Enter Vendor Part Number:" & hTDEnd
                ' Instruction text only, with no input boxes; the user types the values in.
                ls = ls & hTD & "Enter only ONE ITEM number at a time into this table" & hTDEnd
                ls = ls & hTD & "If an Item Number is given then Get Item and Vendor Part Number will return data" & hTDEnd
                ls = ls & hTD & "If a Vendor PartNumber is given then Get Item will NOT return data on the available COMPS" & hTDEnd
                ls = ls & hTD & "If ONLY an Item is given then Get Vendor will NOT return data on the available COMPS" & hTDEnd

                ls = ls & hTableEnd
                ls = ls & hTDEnd
                ls = ls & hTrEnd
                ls = ls & hTrStart
                ls = ls & hTD & hTdMainVar & hTdEnd
                ls = ls & hTDEnd
                ls = ls & hTrEnd
                ls = ls & hTableMainEnd
                ls = ls & hTableMainEnd + hBodyEnd

                CO_HtmlToClipBoard(ls)

            Catch ex As Exception
                HandleException(ex, ls)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Puts the vendor maintenance template on the clipboard. Its optional fields depend on
        ''' CO_TemplateExtended.
        ''' </summary>
        Public Shared Sub CO_GetVendorMaintenanceTemplate()
            Dim ls As String
            Try

                Clipboard.Clear()

                ls = hPageHTML & hBodyStart & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & hPageSplitter

                ls = ls & hBodyStart & vbCrLf
                ls = ls & hTableMainstart
                ls = ls & hTr & hTdMainStart
                ls = ls & hTableMainStart  'start a second table
                ls = ls & hTableStart
                ls = ls & hTD & "Site ID:" & hTDEnd
                ls = ls & hTD & "VendorID" & hTDEnd
                ls = ls & hTD & "VendPN" & hTDEnd
                ls = ls & hTD & "Comp Name:" & hTDEnd
                ls = ls & hTD & "RcptLeadTime" & hTDEnd
                ls = ls & hTD & "MofQ" & hTDEnd
                ls = ls & hTD & "VCode" & hTDEnd
                ls = ls & hTD & "Currency" & hTDEnd
                ls = ls & hTD & "US_PurchasedBy" & hTDEnd
                ls = ls & hTDEnd
                ls = ls & hTrEnd

                ' Input boxes follow the same column order as the labels in the row above, one per
                ' label. Reordering either row breaks that pairing.
                ls = ls & hTrStart
                ls = ls & hTD & hTextBoxSite & hTDEnd
                ls = ls & hTD & hTextBoxVend & hTDEnd
                ls = ls & hTD & hTextBoxVendAlpha & hTDEnd
                ls = ls & hTD & hTextBoxVendComp & hTDEnd
                ls = ls & hTD & hTextBoxRLeadTime & hTDEnd
                ls = ls & hTD & hTextBoxMin & hTDEnd
                ls = ls & hTD & hTextBoxVcode & hTDEnd
                ls = ls & hTD & hTextBoxCurr & hTDEnd
                ls = ls & hTD & hTextBoxPurchBy & hTDEnd

                ' Extended purchasing fields are appended to the same row as the input boxes, so
                ' with the flag off this row has exactly nine cells.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True Then
                    ls = ls & hTD & "OpenPO" & hTDEnd
                    ls = ls & hTD & hTextBoxMin & hTDEnd
                    ls = ls & hTD & "VendID" & hTDEnd
                    ls = ls & hTD & hTextBoxVend & hTDEnd
                    ls = ls & hTD & "QIsBlanket" & hTDEnd
                    ' Blanket-order fields are pre-filled with literal defaults the user can
                    ' overwrite.
                    ls = ls & hTD & "false" & hTDEnd
                    ls = ls & hTD & "BlnktUnlmtdQty" & hTDEnd
                    ls = ls & hTD & "False" & hTDEnd
                    ls = ls & hTD & "BlnktMaxLinePrice" & hTDEnd
                    ls = ls & hTD & "False" & hTDEnd
                    ls = ls & hTD & "BlnktMaxLineQnty" & hTDEnd
                    ls = ls & hTD & "False" & hTDEnd
                    ls = ls & hTD & "US_BlnktMaxOrdValue" & hTDEnd
                    ls = ls & hTD & hTextBoxVcode & hTDEnd

                End If
                ls = ls & hTrEnd
                ls = ls & hTrStart


                ls = ls & hTD & "RcptWHSE" & hTDEnd
                ls = ls & hTD & hTextBoxLoc & hTDEnd
                ls = ls & hTD & "AllowBPC" & hTDEnd
                ls = ls & hTD & hTextBoxPriority & hTDEnd
                ls = ls & hTD & "AllowPOS" & hTDEnd
                ls = ls & hTD & hTextBoxMeas & hTDEnd
                ls = ls & hTD & "MnLTostck" & hTDEnd
                ls = ls & hTD & hTextBoxMinLeadTime & hTDEnd
                ls = ls & hTD & "UMOfMltp" & hTDEnd
                ls = ls & hTD & hTextBoxMounting & hTDEnd
                ls = ls & hTD & "UMSN" & hTDEnd
                ls = ls & hTD & hTextBoxUMofQ & hTDEnd
                ' The same flag also adds the tax and shipping fields to the second row. Keep both
                ' blocks under the one setting so the row layouts stay consistent.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True Then
                    ls = ls & hTD & "Taxable" & hTDEnd
                    ' Taxable is pre-filled with 1; the schedule, shipping method and instruction
                    ' cells start empty.
                    ls = ls & hTD & "1" & hTDEnd
                    ls = ls & hTD & "Tax Schedule 1" & hTDEnd
                    ls = ls & hTD & "" & hTDEnd

                    ls = ls & hTD & "Default Shipping Method" & hTDEnd
                    ls = ls & hTD & "" & hTDEnd

                    ls = ls & hTD & "Shipping Instructions" & hTDEnd
                    ls = ls & hTD & "" & hTDEnd
                    ls = ls & hTD & "Code" & hTDEnd
                    ls = ls & hTD & hTextBoxVendItem & hTDEnd
                End If
                ls = ls & hTDEnd
                ls = ls & hTrEnd
                ls = ls & hTableMainEnd
                ls = ls & hTableMainEnd + hBodyEnd

                CO_HtmlToClipBoard(ls)

            Catch ex As Exception
                HandleException(ex, ls)
                Throw
            End Try
        End Sub
    End Class
End Namespace
