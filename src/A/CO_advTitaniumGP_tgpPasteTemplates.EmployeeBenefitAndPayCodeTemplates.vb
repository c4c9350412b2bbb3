' Builds fixed markup templates for employee benefit and pay-code entry and puts them on the
' clipboard through CO_HtmlToClipBoard. Each public routine first clears the clipboard. It then
' builds one string in a fixed order: a StartFragment header carrying a template name constant and
' the running assembly's version, then a run of comment markers and empty elements, then an
' EndFragment marker. Only the benefit template varies, reading the shared CO_TemplateExtended
' flag twice to add extra blocks. Both routines log any failure with whatever text was built so
' far, then rethrow it to the caller.
Option Strict Off
Option Explicit On

Namespace A

    Partial Public Class CO_advTitaniumGP_tgpPasteTemplates
#Region " Project Aberdeen "

        ''' <summary>
        ''' Produces the benefit template. It takes no arguments and returns nothing, so its only
        ''' result is the clipboard contents. Its only inputs are the name constants, the extended
        ''' flag and the assembly version, all read at call time, so two calls with the same
        ''' settings produce the same string.
        ''' </summary>
        Public Shared Sub CO_GetEmployeeBenefitTemplate()

            ' Stays unassigned until the header is built, so if the clipboard clear fails, the
            ' catch block logs Nothing as the text.
            Dim sHTML As String
            Try

                ' Runs before any text is built, so an exception while building leaves the
                ' clipboard empty rather than holding its previous contents.
                Clipboard.Clear()

                sHTML = String.Concat(New String() {"<!--StartFragment--><!--DynamicsSDUser::", CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit, "::", System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString, "-->"})
                sHTML = sHTML & "<!--<Table>-->"
                ' BatchID takes CO_sWNEmployeeDeduction, not the benefit name used in the header.
                ' Apart from Active, it is the only element in this template given content.
                sHTML = sHTML & "<BatchID>" & CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction & "</BatchID>"
                sHTML = sHTML & "<Description>" & "</Description>"
                ' Active is always written as the literal 0; nothing in this routine sets it
                ' otherwise.
                sHTML = sHTML & "<Active>" & "0" & "</Active>"
                sHTML = sHTML & "</BATCHENTRY>"
                sHTML = sHTML & "<!--</BatchEntry>-->"
                sHTML = sHTML & "<!--<EntriesMC>-->"
                sHTML = sHTML & "<ENTRIES_MC>"
                sHTML = sHTML & "</ENTRIES_MC>"
                sHTML = sHTML & "<!--</EntriesMC>-->"
                sHTML = sHTML & "<!--<TotalsMC>-->"
                sHTML = sHTML & "<TOTALS_MC>"
                sHTML = sHTML & "</TOTALS_MC>"
                sHTML = sHTML & "<!--</TotalsMC>-->"
                ' Each window section is bracketed twice: a comment marker with the dotted window
                ' name and a real element with underscores. The detail element is nested inside
                ' the real element.
                sHTML = sHTML & "<!--<UI.Window.Employees>-->"
                sHTML = sHTML & "<UI_WINDOW_Employees>"
                sHTML = sHTML & "<UI.Window.Employees.BE_Employees_CI>"
                sHTML = sHTML & "<CUSTNMBR></CUSTNMBR>"
                sHTML = sHTML & "</UI.Window.Employees.BE_Employees_CI>"
                sHTML = sHTML & "</UI_WINDOW_Employees>"
                sHTML = sHTML & "<!--<TotalsMC>-->"
                sHTML = sHTML & "<!--<TotalsMC>-->"
                sHTML = sHTML & "<!--</UI.Window.Employees>-->"
                sHTML = sHTML & "<!--<UI.Window.Deductions>-->"
                sHTML = sHTML & "<UI_WINDOW_Deductions>"
                ' When CO_TemplateExtended is set, a block of comment markers and opening tags
                ' goes inside the deductions window, ahead of the deduction detail element. When
                ' it is clear, the detail element follows UI_WINDOW_Deductions directly.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                    sHTML = sHTML & "<!--SHADOW_START-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<ENTRIES_MC>"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<ENTRIES_MC>"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<ENTRIES_MC>"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<ENTRIES_MC>"
                    sHTML = sHTML & "<!--<BatchEntry>-->"
                    sHTML = sHTML & "<!--<TotalsMC>-->"
                    sHTML = sHTML & "<BATCHENTRY>"
                End If
                ' Every deduction detail field is emitted empty. Its position right after the
                ' optional extended block is what places it inside UI_WINDOW_Deductions.
                sHTML = sHTML & "<UI.Window.Deductions.BE_Deductions_DTL>"
                sHTML = sHTML & "<DEDCTN_CARDNUMBER></DEDCTN_CARDNUMBER>"
                sHTML = sHTML & "<EMPLOYERCONTRIBUTION></EMPLOYERCONTRIBUTION>"
                sHTML = sHTML & "<EMPLOYEECONTRIBUTION></EMPLOYEECONTRIBUTION>"
                sHTML = sHTML & "<CURRENCYID></CURRENCYID>"
                sHTML = sHTML & "<GROUPTERMLIFE></GROUPTERMLIFE>"
                sHTML = sHTML & "<LIFEINS_COVERAGE></LIFEINS_COVERAGE>"
                sHTML = sHTML & "<LIFEINS_BENEFIT></LIFEINS_BENEFIT>"
                sHTML = sHTML & "</UI.Window.Deductions.BE_Deductions_DTL>"
                sHTML = sHTML & "</UI_WINDOW_Deductions>"
                sHTML = sHTML & "<!--</UI.Window.Deductions>-->"
                sHTML = sHTML & "<!--<UI.Window.PayCodes>-->"
                ' The pay codes window holds only the card-number element here, while the pay-code
                ' routine below emits a much longer detail list under the same element names.
                sHTML = sHTML & "<UI_WINDOW_PayCodes>"
                sHTML = sHTML & "<UI.Window.PayCodes.BE_Paycodes_DTL>"
                sHTML = sHTML & "<PYCD_CARDNUMBER></PYCD_CARDNUMBER>"
                sHTML = sHTML & "</UI.Window.PayCodes.BE_Paycodes_DTL>"
                sHTML = sHTML & "</UI_WINDOW_PayCodes>"
                sHTML = sHTML & "<!--</UI.Window.PayCodes>-->"
                ' The Table comment marker closes here, so the credit-account element and any
                ' extended fields after it sit outside it, just before EndFragment.
                sHTML = sHTML & "<!--</Table>-->"
                sHTML = sHTML & "<CRDTACNT></CRDTACNT>"
                ' This is the second read of the extended flag; when set, it appends 36 more empty
                ' elements, so an extended template differs from a plain one in two separate
                ' places.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                    sHTML = sHTML & "<CREDstring></CREDstring>"
                    sHTML = sHTML & "<CREDITSUM></CREDITSUM>"
                    sHTML = sHTML & "<DEBTACNT></DEBTACNT>"
                    sHTML = sHTML & "<DEBTSstring></DEBTSstring>"
                    sHTML = sHTML & "<DEBITSUM></DEBITSUM>"
                    sHTML = sHTML & "<DCLNRTTP></DCLNRTTP>"
                    sHTML = sHTML & "<DECLNINT></DECLNINT>"
                    sHTML = sHTML & "<DECLNRTE></DECLNRTE>"
                    sHTML = sHTML & "<FSTTRN_DATE></FSTTRN_DATE>"
                    sHTML = sHTML & "<LATTRN_DATE></LATTRN_DATE>"
                    sHTML = sHTML & "<REPEATING></REPEATING>"
                    sHTML = sHTML & "<TRXCOUNT></TRXCOUNT>"
                    sHTML = sHTML & "<RCTRXSEQ></RCTRXSEQ>"
                    sHTML = sHTML & "<DETLPRGE></DETLPRGE>"
                    sHTML = sHTML & "<NOTETEXT></NOTETEXT>"
                    sHTML = sHTML & "<BOOKID></BOOKID>"
                    sHTML = sHTML & "<SBFANBR></SBFANBR>"
                    sHTML = sHTML & "<TEMPLATEID></TEMPLATEID>"
                    sHTML = sHTML & "<MASTERID></MASTERID>"
                    sHTML = sHTML & "<COMPONENTID></COMPONENTID>"
                    sHTML = sHTML & "<SOURCEDOC></SOURCEDOC>"
                    sHTML = sHTML & "<CREATEDATE></CREATEDATE>"
                    sHTML = sHTML & "<CREATETIME></CREATETIME>"
                    sHTML = sHTML & "<USERID></USERID>"
                    sHTML = sHTML & "<MODIFIEDDT></MODIFIEDDT>"
                    sHTML = sHTML & "<POSTEDDT></POSTEDDT>"
                    sHTML = sHTML & "<PSTGSEQNCE></PSTGSEQNCE>"
                    sHTML = sHTML & "<ERRTYPE></ERRTYPE>"
                    sHTML = sHTML & "<ERRORDESC></ERRORDESC>"
                    sHTML = sHTML & "<CURNCYID></CURNCYID>"
                    sHTML = sHTML & "<FUNLCURR></FUNLCURR>"
                    sHTML = sHTML & "<LASTUSERID></LASTUSERID>"
                    sHTML = sHTML & "<LSTEDTDT></LSTEDTDT>"
                    sHTML = sHTML & "<LSTUSRED></LSTUSRED>"
                    sHTML = sHTML & "<ORIGUSER></ORIGUSER>"
                    sHTML = sHTML & "<CRDTAMNT></CRDTAMNT>"
                End If
                ' Must stay the last append, since the StartFragment and EndFragment comments
                ' delimit the fragment in the HTML clipboard format and anything added after this
                ' falls outside it.
                sHTML = sHTML & "<!--EndFragment-->"

                ' Only the finished string is handed over; CO_HtmlToClipBoard decides how it is
                ' wrapped for the clipboard.
                CO_HtmlToClipBoard(sHTML)
            Catch ex As Exception
                ' The partial sHTML goes into the log, so the logged text shows how far building
                ' got before the failure.
                ExceptionReporter.LogError(ex, sHTML)
                ' A bare Throw rethrows the original exception with its stack trace intact, so
                ' callers still see the failure after it is logged.
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Produces the pay-code template the same way as the benefit routine but with no optional
        ''' sections, so its output depends only on the pay-code name constant and the assembly
        ''' version.
        ''' </summary>
        Public Shared Sub CO_GetEmployeePayCodeTemplate()

            Dim sHTML As String
            Try

                Clipboard.Clear()

                sHTML = String.Concat(New String() {"<!--StartFragment--><!--DynamicsSDUser::", CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeePayCode, "::", System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString, "-->"})
                sHTML = sHTML & "<!--<Table>-->"
                sHTML = sHTML & "<!--<Window>-->"
                ' Unlike the benefit template, there is no BatchID element here. Description is
                ' empty and Active is the literal 0.
                sHTML = sHTML & "<Description>" & "</Description>"
                sHTML = sHTML & "<Active>" & "0" & "</Active>"
                sHTML = sHTML & "</BATCHENTRY>"
                sHTML = sHTML & "<!--</BatchEntry>-->"
                ' Names such as ADRSCODE and ADDRESS2 appear many times below, and each append
                ' adds its own empty element. The output keeps every occurrence in this exact
                ' order, so removing one line shifts the position of all later elements.
                sHTML = sHTML & "<CARDNAME></CARDNAME>"
                sHTML = sHTML & "<ADRSCODE></ADRSCODE>"
                sHTML = sHTML & "<ADDRESS1></ADDRESS1>"
                sHTML = sHTML & "<ADRSCODE></ADRSCODE>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<ADDRESS3></ADDRESS3>"
                sHTML = sHTML & "<CITY></CITY>"
                sHTML = sHTML & "<STATE></STATE>"
                sHTML = sHTML & "<ZIPCODE></ZIPCODE>"
                sHTML = sHTML & "<CRTNTEXT></CRTNTEXT>"
                sHTML = sHTML & "<COUNTRY></COUNTRY>"
                sHTML = sHTML & "<TAXEXMT1></TAXEXMT1>"
                sHTML = sHTML & "<TAXEXMT2></TAXEXMT2>"
                sHTML = sHTML & "<EMAILTO1></EMAILTO1>"
                sHTML = sHTML & "<EMAILTOTAL></EMAILTOTAL>"
                sHTML = sHTML & "<PHONNMBR></PHONNMBR>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<PHONNMBR4></PHONNMBR4>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<CORPFLEX></CORPFLEX>"
                sHTML = sHTML & "<VENDORCS></VENDORCS>"
                sHTML = sHTML & "<ADRSCODE></ADRSCODE>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<ADRSCODE></ADRSCODE>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<ADRSCODE></ADRSCODE>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<ADRSCODE></ADRSCODE>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<ADRSCODE></ADRSCODE>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<SUISUSER></SUISUSER>"
                sHTML = sHTML & "<USERLANG></USERLANG>"
                sHTML = sHTML & "<ADRSCODE></ADRSCODE>"
                sHTML = sHTML & "<ADDRESS2></ADDRESS2>"
                sHTML = sHTML & "<BANKNAME></BANKNAME>"
                sHTML = sHTML & "<BNKBRNCH></BNKBRNCH>"
                sHTML = sHTML & "<MSCCRDNBR></MSCCRDNBR>"
                sHTML = sHTML & "<!--</BatchEntry>-->"
                ' The deduction card and contribution elements reuse the names from the benefit
                ' template's deduction detail, here placed in the same flat run of fields as those
                ' before them.
                sHTML = sHTML & "<DEDCTN_CARDNUMBER></DEDCTN_CARDNUMBER>"
                sHTML = sHTML & "<EMPLOYERCONTRIBUTION></EMPLOYERCONTRIBUTION>"
                sHTML = sHTML & "<EMPLOYEECONTRIBUTION></EMPLOYEECONTRIBUTION>"
                sHTML = sHTML & "<SHIPMTHD></SHIPMTHD>"
                sHTML = sHTML & "<ADDRESS></ADDRESS>"
                sHTML = sHTML & "<MDTUSER></MDTUSER>"
                sHTML = sHTML & "<FSTTRXDT></FSTTRXDT>"
                sHTML = sHTML & "<LSTTRXDT></LSTTRXDT>"
                sHTML = sHTML & "</UI.Window.Deductions.BE_Deductions_DTL>"
                sHTML = sHTML & "<CREATDDT></CREATDDT>"
                sHTML = sHTML & "<MODIFDT></MODIFDT>"
                ' The pay-codes window has the same marker, window element and detail element as
                ' in the benefit template, but its detail element carries the longer field list
                ' that follows.
                sHTML = sHTML & "<!--<UI.Window.PayCodes>-->"
                sHTML = sHTML & "<UI_WINDOW_PayCodes>"
                sHTML = sHTML & "<UI.Window.PayCodes.BE_Paycodes_DTL>"
                sHTML = sHTML & "<PYCD_CARDNUMBER></PYCD_CARDNUMBER>"
                sHTML = sHTML & "<Fullname></Fullname>"
                sHTML = sHTML & "<LSTORDDT></LSTORDDT>"
                sHTML = sHTML & "<USRDEFS1></USRDEFS1>"
                sHTML = sHTML & "<USRDFS02></USRDFS02>"
                sHTML = sHTML & "<USRDFS03></USRDFS03>"
                sHTML = sHTML & "<USRDFS04></USRDFS04>"
                sHTML = sHTML & "<USRDFS05></USRDFS05>"
                sHTML = sHTML & "<IVCNTCPRSN></IVCNTCPRSN>"
                sHTML = sHTML & "<DEDUCORD></DEDUCORD>"
                sHTML = sHTML & "<DEDUCTIONAMT></DEDUCTIONAMT>"
                sHTML = sHTML & "<POSTEDDT></POSTEDDT>"
                sHTML = sHTML & "<PSTGSEQNCE></PSTGSEQNCE>"
                sHTML = sHTML & "<ERRTYPE></ERRTYPE>"
                sHTML = sHTML & "<ERRORDESC></ERRORDESC>"
                sHTML = sHTML & "<CURNCYID></CURNCYID>"
                sHTML = sHTML & "<FUNLCURR></FUNLCURR>"
                sHTML = sHTML & "<LASTUSERID></LASTUSERID>"
                sHTML = sHTML & "<LSTEDTDT></LSTEDTDT>"
                sHTML = sHTML & "<DEDUCTIONPCT></DEDUCTIONPCT>"
                sHTML = sHTML & "<EMP_DEDUCTIONAMT></EMP_DEDUCTIONAMT>"
                sHTML = sHTML & "<EMP_DEDUCTIONPCT></EMP_DEDUCTIONPCT>"
                sHTML = sHTML & "<EMPRINC></EMPRINC>"
                sHTML = sHTML & "<PPD_CNTRBTN></PPD_CNTRBTN>"
                sHTML = sHTML & "<PPD_CNTRBTN_AMT></PPD_CNTRBTN_AMT>"
                sHTML = sHTML & "</UI.Window.PayCodes.BE_Paycodes_DTL>"
                sHTML = sHTML & "</UI_WINDOW_PayCodes>"
                sHTML = sHTML & "<!--</UI.Window.PayCodes>-->"
                sHTML = sHTML & "<!--</Table>-->"
                ' As in the benefit routine, the fragment end marker is the final append before
                ' the string is passed on.
                sHTML = sHTML & "<!--EndFragment-->"

                ' Same hand-off as in the benefit routine; because the clipboard was cleared at
                ' the start, a failure before this call leaves it empty.
                CO_HtmlToClipBoard(sHTML)
            Catch ex As Exception
                ' Logs the text built so far and rethrows the exception unchanged, matching the
                ' benefit routine's error handling.
                ExceptionReporter.LogError(ex, sHTML)
                Throw
            End Try
        End Sub
#End Region

    End Class

End Namespace
