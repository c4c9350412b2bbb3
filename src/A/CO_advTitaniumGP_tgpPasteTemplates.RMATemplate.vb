Imports System.Windows.Forms

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

#Region "====RMA TEMPLATE===="
    ''' <summary>
    ''' The following is a template for the RMA. Delete or modify as needed or change as desired for your implementation.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub CO_GetRMATemplate()
        ' Stays Nothing if the failure comes before the first assignment, so the handler can
        ' receive Nothing instead of a partial template.
        Dim CO_html As String
        ' Clipboard calls need an STA thread; on any other thread they throw and the handler below
        ' reports it.
        Try
            'The clipboard must be cleared when inserting the html code in an existing email with clipboard data
            Clipboard.Clear()
            'This is where to insert your sa template
            CO_html = "<!--CO_RMA_File_start_do_not_change_anything_between_this_line_and_CO_File_end-->" + ControlChars.Lf + "<!-- Contoso Mail CO_advTitaniumGP " + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString + " -->" + ControlChars.Lf
            CO_html += "<!-- CO_HTML SA_" + "RMA" + "_template -->" + ControlChars.Lf
            CO_html += "<html dir=ltr><head><meta http-equiv=Content-Type content=""text/html; charset=iso-8859-1"">" + ControlChars.Lf
            CO_html += "<meta content=""Microsoft Word 11 (filtered medium)"" name=Generator>" + ControlChars.Lf
            CO_html += "</head><body>" + ControlChars.Lf
            CO_html += "<!CO_RMA>" + ControlChars.Lf
            ' Opens an HTML comment that stays open until the "-->" ending the SubTotal marker, so
            ' every placeholder tag below sits inside it and a mail client renders none of them as
            ' text.
            CO_html += "<!--<b><font face=""Courier New,Courier"" size=2><font face=""Calibri"" size=3>" + ControlChars.Lf 'Important, do not delete!
            'Please modify the following template as required or delete
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
            End If
            CO_html += "" + ControlChars.Lf
            ' Tags are appended with no separators; repeated tags such as CO_CustNo each appear as
            ' a separate occurrence.
            CO_html += "<!CO_SOPNum>"
            CO_html += "<!CO_DCFlag>"
            CO_html += "<!CO_DocID>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_SOPTyp>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_CustName>"
            CO_html += "<!CO_BillToAddress1>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_DocID>"
            CO_html += "<!CO_SOPNum>"
            CO_html += "<!CO_SOPTyp>"
            CO_html += "<!CO_DocID>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_SOPNum>"
            CO_html += "<!CO_SOPNum>"
            CO_html += "<!CO_BillToAddress2>"
            CO_html += "<!CO_DocID>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_BT_AddyCSZ>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_DocID>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_CustNo>"
            CO_html += "<!CO_BT_AddyCntry>"
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
            End If
            CO_html += "" + ControlChars.Lf
            CO_html += "<!CO_SOPBTCtct>"
            CO_html += "<!CO_PhoneNumber>"
            CO_html += "<!CO_FaxNumber>"
            CO_html += "<!CO_SOPCustPONum>"
            CO_html += "<!CO_ShipToName>"
            CO_html += "<!CO_ShipToAddress1>"
            CO_html += "<!CO_ShipToAddress2>"
            CO_html += "<!CO_ST_AddyCSZ>"
            CO_html += "<!CO_ST_AddyCntry>"
            CO_html += "<!CO_SOPSTCtct>"
            CO_html += "<!CO_ShipToPhoneNumber>"
            CO_html += "<!CO_ShipToFaxNumber>"
            CO_html += "<!CO_SOPEmplID>"
            CO_html += "<!CO_UPSZone>"
            CO_html += "<!CO_SOPStts>"
            CO_html += "<!CO_CommntID1>"
            CO_html += "<!CO_CMText1>"
            CO_html += "<!CO_CommntID2>"
            CO_html += "<!CO_CMText2>"
            CO_html += "<!CO_CommntID3>"
            CO_html += "<!CO_CMText3>"
            CO_html += "<!CO_SOPShipMthd>"
            CO_html += "<!CO_SOPTermCode>"
            CO_html += "<!CO_CustDisc>"
            CO_html += "<!CO_CheckBk>"
            CO_html += "<!CO_CurncyID>"
            CO_html += "<!CO_LOCNCODE>"
            ' This "-->" closes the comment opened before the placeholders, so removing this line
            ' leaves them inside an open comment.
            CO_html += "<!-- SubTotal Contoso Mail CO_advTitaniumGP -->" + ControlChars.Lf
            CO_html += "<!--<br><font size=2 face=""Courier New,Courier""></font>-->" + ControlChars.Lf
            CO_html += "<!-- Sales Document Contoso Mail CO_advTitaniumGP -->" + ControlChars.Lf
            CO_html += "<!--<br><font size=2 face=""Courier New,Courier"">Document Total:     </b><b><!CO_DocAmtHr></b></font>-->" + ControlChars.Lf
            CO_html += "<!-- Contoso Mail CO_advTitaniumGP -->" + ControlChars.Lf 'Important, do not delete!
            'The page must be ended - it was begun with the initial template code
            CO_html += "</body></html>" + ControlChars.Lf
            ' Must stay the last line and match the start marker at the top of the template.
            CO_html += "<!--CO_RMA_File_end_do_not_change_anything_between_this_line_and_CO_RMA_File_start-->" + ControlChars.Lf
            'Use the following line to put this html into the Windows clipboard
            CO_HtmlToClipBoard(CO_html)
            'The information in the clipboard when pasted into the body of a new or existing email message enables it to be always retrieved in the same format for display to an
            'intended recipient when rendered as modified by the user and sent as html in the body of an MAPI mail client email
        Catch ex As Exception
            ' Reports the failure together with whatever HTML was built up to that point.
            CO_ThrowException(ex, CO_html)
            ' Rethrows the original exception with its stack intact, so callers still see the
            ' failure after it is reported.
            Throw
        End Try
    End Sub 'CO_GetRMATemplate

#End Region

End Class 'CO_advTitaniumGP_tgpPasteTemplates
End Namespace
