' Builds two paste templates for items and places each on the clipboard as a single text block
' through CO_HtmlToClipBoard. Each routine starts with a comp header holding a window name
' setting, cAdmin as the user name and the running assembly's version. It then opens an item-map
' holding the window properties and DICP rows, which attach one named button to key fields, and
' the item maintenance routine also adds a table of placeholders. The clipboard is cleared before
' any text is built. On failure, the text built so far goes to CO_ClassErrorHandler and the
' exception is rethrown. Neither routine takes arguments or keeps state between calls.
Imports Dynamics
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Security
Imports System.Security.Permissions
Imports Excel = Microsoft.Office.Interop.Excel

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates
    ''' <summary>
    ''' Item Maintenance template for table IV00101. Its window properties add a verify-entry-window
    ''' block that points at the unit of measure window and checks PRIMARYUOFM. It emits two DICP
    ''' rows that share one button name and BUTTON_NAME_ID 83771469, so the same button is placed on
    ''' both the ITEMNMBR and ITEMDESC fields. A final table maps each IV00101 column to a
    ''' percent-delimited placeholder; for example, ITEMNMBR gets %ItemNumber%.
    ''' </summary>
    Public Shared Sub CO_GetItemMaintenanceTemplate()
        ' Declared outside the Try so the Catch block can pass on whatever text has been built.
        ' The variable is Nothing if the failure happens before the first assignment.
        Dim sCurrentSql As String
        Try
            ' Clearing comes first, so if building the text fails, no older template is left on
            ' the clipboard looking like a fresh one.
            Clipboard.Clear()

            'build some core paste fields from TGP settings
            sCurrentSql = cCRLF & _
                            "<comp>" & cCRLF & _
                            "<WN>" & CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance & "</WN>" & cCRLF & _
                            "<FullUserName>" & cAdmin & "</FullUserName>" & cCRLF & _
                            "<version>" & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & "</version>" & cCRLF & _
                          "</comp>" & cCRLF

            '---------------------------------------------------------------------
            'Entry window properties
            '---------------------------------------------------------------------
            sCurrentSql = sCurrentSql & "<item-map>" & cCRLF & _
                            "<window-properties>" & cCRLF & _
                                "<window-name>" & CO_cItemWindow & "</window-name>" & cCRLF & _
                                "<main-window>yes</main-window>" & cCRLF & _
                                "<customer-specific>yes</customer-specific>" & cCRLF & _
                                "<tablename>IV00101</tablename>" & cCRLF & _
                                "<window-title>Item Maintenance</window-title>" & cCRLF & _
                                "<table-access-method>Forward Only</table-access-method>" & cCRLF & _
                                "<specific-key-values>Yes</specific-key-values>" & cCRLF & _
                                "<compare-fields>Use key fields</compare-fields>" & cCRLF & _
                                "<verify-entry-window>" & cCRLF & _
                                    "<verify-window-name>" & cITMoreIUNOfMeasure & "</verify-window-name>" & cCRLF & _
                                    "<verify-datatype>1</verify-datatype>" & cCRLF & _
                                    "<verify-column>PRIMARYUOFM</verify-column>" & cCRLF & _
                                    "<verify-field>2</verify-field>" & cCRLF & _
                                "</verify-entry-window>" & cCRLF & _
                            "</window-properties>" & cCRLF

            '---------------------------------------------------------------------
            'DICP
            sCurrentSql = sCurrentSql & "<table name=""DICP"">" & cCRLF & _
                           "<col name=""ENTITY_NAME"">IV00101</col>" & cCRLF & _
                           "<col name=""FIELD_NAME"">ITEMNMBR</col>" & cCRLF & _
                           "<col name=""BUTTON_NAME"">" & CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance & "</col>" & cCRLF & _
                           "<col name=""BUTTON_MODIFIER_TYPE"">Window</col>" & cCRLF & _
                           "<col name=""BUTTON_ACTION"">" & CO_cItemWindow & "</col>" & cCRLF & _
                           "<col name=""BUTTON_TWAIN_CLICK"">0</col>" & cCRLF & _
                           "<col name=""BUTTON_MODAL"">0</col>" & cCRLF & _
                           "<col name=""BUTTON_COMMIT"">1</col>" & cCRLF & _
                           "<col name=""BUTTON_ENABLEMODE"">0</col>" & cCRLF & _
                           "<col name=""BUTTON_TOOLTIP"">Launches " & cTitaniummenu & " template " & CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance & "</col>" & cCRLF & _
                           "<col name=""BUTTON_NAME_ID"">83771469</col>" & cCRLF & _
                           "<col name=""KEYID"">ITEMNMBR</col>" & cCRLF & _
                           "<col name=""VERIFY_AGAINST_FIELD"">ITEMNMBR</col>" & cCRLF & _
                           "<col name=""VERIFY_AGAINST_ENTITY"">IV00101</col>" & cCRLF & _
                           "<col name=""READ_ONLY"">" & cCRLF & _
                           "<![CDATA[]]>" & cCRLF & _
                           "</col>" & cCRLF & _
                       "</table>" & cCRLF

            ' This row is identical to the ITEMNMBR row except for FIELD_NAME. KEYID and
            ' VERIFY_AGAINST_FIELD still name ITEMNMBR, so a button placed on the description
            ' field is still keyed and verified by item number. If another field needs the button,
            ' copy this block and change only FIELD_NAME.
            sCurrentSql = sCurrentSql & "<table name=""DICP"">" & cCRLF & _
                                    "<col name=""ENTITY_NAME"">IV00101</col>" & cCRLF & _
                                    "<col name=""FIELD_NAME"">ITEMDESC</col>" & cCRLF & _
                                    "<col name=""BUTTON_NAME"">" & CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance & "</col>" & cCRLF & _
                                    "<col name=""BUTTON_MODIFIER_TYPE"">Window</col>" & cCRLF & _
                                    "<col name=""BUTTON_ACTION"">" & CO_cItemWindow & "</col>" & cCRLF & _
                                    "<col name=""BUTTON_TWAIN_CLICK"">0</col>" & cCRLF & _
                                    "<col name=""BUTTON_MODAL"">0</col>" & cCRLF & _
                                    "<col name=""BUTTON_COMMIT"">1</col>" & cCRLF & _
                                    "<col name=""BUTTON_ENABLEMODE"">0</col>" & cCRLF & _
                                    "<col name=""BUTTON_TOOLTIP"">Launches " & cTitaniummenu & " template " & CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance & "</col>" & cCRLF & _
                                    "<col name=""BUTTON_NAME_ID"">83771469</col>" & cCRLF & _
                                    "<col name=""KEYID"">ITEMNMBR</col>" & cCRLF & _
                                    "<col name=""VERIFY_AGAINST_FIELD"">ITEMNMBR</col>" & cCRLF & _
                                    "<col name=""VERIFY_AGAINST_ENTITY"">IV00101</col>" & cCRLF & _
                                    "<col name=""READ_ONLY"">" & cCRLF & _
                                    "<![CDATA[]]>" & cCRLF & _
                                    "</col>" & cCRLF & _
                                "</table>" & cCRLF

            '---------------------------------------------------------------------
            'Item Master screen
            sCurrentSql = sCurrentSql & "<table>" & cCRLF & _
                                "<col name=""ITEMNMBR"">%ItemNumber%</col>" & cCRLF & _
                                "<col name=""ITEMDESC"">%ItemDescription%</col>" & cCRLF & _
                                "<col name=""SHRTNAME"">%ShortName%</col>" & cCRLF & _
                                "<col name=""ICVDMAFN"">%ManufacturerItemNumber%</col>" & cCRLF & _
                                "<col name=""ITMCLSCD"">%ItemClassCode%</col>" & cCRLF & _
                                "<col name=""UNITCOST"">%CurrentCost%</col>" & cCRLF & _
                                "<col name=""STNDCOST"">%Standardcost%</col>" & cCRLF & _
                                "<col name=""LSTORCST"">%LastOriginalCost%</col>" & cCRLF & _
                                "<col name=""VCTNMTHD"">%CurrentValuationMethod%</col>" & cCRLF & _
                                "<col name=""CURRENCYID"">%CurrencyID%</col>" & cCRLF & _
                                "<col name=""ITMSHNAM"">%ItemShortName%</col>" & cCRLF & _
                                "<col name=""ITMTSHID"">%ItemTrackingSchemeID%</col>" & cCRLF & _
                                "<col name=""ACTLAST"">%ActualCostLastReceiptDate%</col>" & cCRLF & _
                                "<col name=""LSTUPCST"">%LastUnitCostUpdate%</col>" & cCRLF & _
                            "</table>" & cCRLF

            ' The item-map was opened in the window properties block, and every table is appended
            ' inside it, so this closing tag must stay after the last table is added. Anything
            ' appended after this line would fall outside the map.
            sCurrentSql = sCurrentSql & "</item-map>" & cCRLF
            ' The whole template is written in one call, and this is the only point where the
            ' clipboard receives content. Any failure before this line leaves the clipboard empty.
            CO_HtmlToClipBoard(sCurrentSql)
        Catch ex As Exception
            ' Passing the partial text lets the handler show how far the template got before the
            ' failure.
            Call CO_ClassErrorHandler(ex, sCurrentSql)
            ' A bare Throw keeps the original stack trace, and the caller still sees the failure
            ' even after the handler has run.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Item Currency template for table IV00107, built in the same order as the item maintenance
    ''' template. Its window properties have no verify-entry-window block, and there is no
    ''' placeholder table, so only the header, properties and two DICP rows reach the clipboard.
    ''' Both rows verify against ITEMNMBR in IV00101, not IV00107, and share BUTTON_NAME_ID
    ''' -976219812.
    ''' </summary>
    Public Shared Sub CO_GetItemCurrencyTemplate()
        ' Kept outside the Try for the same reason as in the item maintenance routine: the Catch
        ' block reports the partial text.
        Dim sCurrentSql As String
        ' Everything from the clipboard clear to the final copy sits inside this block, so any
        ' failure is reported and then rethrown.
        Try
            ' The clipboard is cleared before building, as in the item maintenance routine, so a
            ' failed build leaves it empty.
            Clipboard.Clear()

            'build some core paste fields from TGP settings
            sCurrentSql = cCRLF & _
                            "<comp>" & cCRLF & _
                            "<WN>" & CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency & "</WN>" & cCRLF & _
                            "<FullUserName>" & cAdmin & "</FullUserName>" & cCRLF & _
                            "<version>" & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & "</version>" & cCRLF & _
                          "</comp>" & cCRLF

            '---------------------------------------------------------------------
            'Entry window properties
            '---------------------------------------------------------------------
            sCurrentSql = sCurrentSql & "<item-map>" & cCRLF & _
                            "<window-properties>" & cCRLF & _
                                "<window-name>" & cItemCurrencyWindow & "</window-name>" & cCRLF & _
                                "<main-window>yes</main-window>" & cCRLF & _
                                "<customer-specific>yes</customer-specific>" & cCRLF & _
                                "<tablename>IV00107</tablename>" & cCRLF & _
                                "<window-title>Item Currency Maintenance</window-title>" & cCRLF & _
                                "<table-access-method>Forward Only</table-access-method>" & cCRLF & _
                                "<specific-key-values>Yes</specific-key-values>" & cCRLF & _
                                "<compare-fields>Use key fields</compare-fields>" & cCRLF & _
                            "</window-properties>" & cCRLF

            '---------------------------------------------------------------------
            'DICP
            sCurrentSql = sCurrentSql & "<table name=""DICP"">" & cCRLF & _
                           "<col name=""ENTITY_NAME"">IV00107</col>" & cCRLF & _
                           "<col name=""FIELD_NAME"">ITEMNMBR</col>" & cCRLF & _
                           "<col name=""BUTTON_NAME"">" & CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency & "</col>" & cCRLF & _
                           "<col name=""BUTTON_MODIFIER_TYPE"">Window</col>" & cCRLF & _
                           "<col name=""BUTTON_ACTION"">" & cItemCurrencyWindow & "</col>" & cCRLF & _
                           "<col name=""BUTTON_TWAIN_CLICK"">0</col>" & cCRLF & _
                           "<col name=""BUTTON_MODAL"">0</col>" & cCRLF & _
                           "<col name=""BUTTON_COMMIT"">1</col>" & cCRLF & _
                           "<col name=""BUTTON_ENABLEMODE"">0</col>" & cCRLF & _
                           "<col name=""BUTTON_TOOLTIP"">Launches " & cTitaniummenu & " template " & CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency & "</col>" & cCRLF & _
                           "<col name=""BUTTON_NAME_ID"">-976219812</col>" & cCRLF & _
                           "<col name=""KEYID"">ITEMNMBR</col>" & cCRLF & _
                           "<col name=""VERIFY_AGAINST_FIELD"">ITEMNMBR</col>" & cCRLF & _
                           "<col name=""VERIFY_AGAINST_ENTITY"">IV00101</col>" & cCRLF & _
                           "<col name=""READ_ONLY"">" & cCRLF & _
                           "<![CDATA[]]>" & cCRLF & _
                           "</col>" & cCRLF & _
                       "</table>" & cCRLF

            ' Second DICP row, placing the same button on CURNCYID. It matches the ITEMNMBR row
            ' except for FIELD_NAME and BUTTON_ENABLEMODE, which is 3 here and 0 there. KEYID
            ' stays ITEMNMBR, so both placements key the button by item number alone.
            sCurrentSql = sCurrentSql & "<table name=""DICP"">" & cCRLF & _
                           "<col name=""ENTITY_NAME"">IV00107</col>" & cCRLF & _
                           "<col name=""FIELD_NAME"">CURNCYID</col>" & cCRLF & _
                           "<col name=""BUTTON_NAME"">" & CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency & "</col>" & cCRLF & _
                           "<col name=""BUTTON_MODIFIER_TYPE"">Window</col>" & cCRLF & _
                           "<col name=""BUTTON_ACTION"">" & cItemCurrencyWindow & "</col>" & cCRLF & _
                           "<col name=""BUTTON_TWAIN_CLICK"">0</col>" & cCRLF & _
                           "<col name=""BUTTON_MODAL"">0</col>" & cCRLF & _
                           "<col name=""BUTTON_COMMIT"">1</col>" & cCRLF & _
                           "<col name=""BUTTON_ENABLEMODE"">3</col>" & cCRLF & _
                           "<col name=""BUTTON_TOOLTIP"">Launches " & cTitaniummenu & " template " & CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency & "</col>" & cCRLF & _
                           "<col name=""BUTTON_NAME_ID"">-976219812</col>" & cCRLF & _
                           "<col name=""KEYID"">ITEMNMBR</col>" & cCRLF & _
                           "<col name=""VERIFY_AGAINST_FIELD"">ITEMNMBR</col>" & cCRLF & _
                           "<col name=""VERIFY_AGAINST_ENTITY"">IV00101</col>" & cCRLF & _
                           "<col name=""READ_ONLY"">" & cCRLF & _
                           "<![CDATA[]]>" & cCRLF & _
                           "</col>" & cCRLF & _
                       "</table>" & cCRLF

            ' Closes the item-map opened in the window properties block. It must follow both DICP
            ' rows so they stay inside the map.
            sCurrentSql = sCurrentSql & "</item-map>" & cCRLF
            ' Copies the finished currency template in one call. Nothing is written to the
            ' clipboard before this point.
            CO_HtmlToClipBoard(sCurrentSql)
        Catch ex As Exception
            ' The partial text goes to the handler so the log shows which block was being built
            ' when the failure happened.
            Call CO_ClassErrorHandler(ex, sCurrentSql)
            ' The exception is rethrown unchanged after reporting, so the caller decides how to
            ' recover.
            Throw
        End Try
    End Sub


End Class
End Namespace
