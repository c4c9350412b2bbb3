' Offers to replace the vendor address in the shared vendor address window with an address held as
' XML in a clicked grid cell. The handler parses the cell text into an XmlDocument and shows the
' current and suggested addresses in a Yes/No prompt. On Yes, it copies each non-blank suggested
' field into the window and marks the window as changed. Any failure along this path, including
' unparsable XML or a missing element, ends in the Catch block, which reports it through
' CO_advMessage.
Imports Dynamics
Imports Dynamics.Constants

Imports System.Data.SqlClient
Imports tgpsvcFuncs = TGPResources.wsTaniumGP
Imports TGPResources

Imports System.Xml
Imports System.Web.Services.Protocols
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows


    ''' <summary>
    ''' The sender is late-bound, so its Rows collection is resolved at run time, and a header click
    ''' with row index -1 fails the lookup and lands in the Catch block.
    ''' </summary>
    Public Shared Sub CO_nDataGridView_VendorAddressMaint(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Declared outside the Try so the Catch block can pass it to CO_advMessage.
        Dim Dummy As New Color
        Try
            Dim oCellValue As Object
            Dim xmlData As XmlDocument
            Dim xmlRow As XmlNode
            oCellValue = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            xmlData = New XmlDocument
            ' An empty or DBNull cell is ignored silently, with no prompt and no change to the
            ' window.
            If Not (oCellValue Is Nothing OrElse oCellValue.GetType Is GetType(System.DBNull)) Then
                ' Assigning InnerXml parses the text, so malformed cell content throws here.
                xmlData.InnerXml = oCellValue.ToString
                xmlRow = xmlData.DocumentElement
                ' The prompt shows the current address, then "<>", then the suggested one.
                ' ADDRESS2 is left out when blank, so for example City follows Address 1 directly.
                ' Item returns Nothing for a missing element, which throws on .InnerXml.
                If MessageBox.Show(Serialize & " Address 1 = " & _
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address1.Value.Trim & Serialize & _
                    If(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address2.Value.Trim = "", "", CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address2.Value.Trim & Serialize) & _
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.City.Value.Trim & ", " & _
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.State.Value.Trim & ", " & _
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.ZipCode.Value.Trim & ", " & _
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Country.Value.Trim & _
                    Serialize & " <> " & Serialize & " Address 1 = " & _
                    xmlRow.Item("ADDRESS1").InnerXml.Trim & Serialize & _
                    If(xmlRow.Item("ADDRESS2").InnerXml.Trim = "", "", xmlRow.Item("ADDRESS2").InnerXml.Trim & Serialize) & _
                    xmlRow.Item("CITY").InnerXml.Trim & ", " & _
                    xmlRow.Item("STATE").InnerXml.Trim & ", " & _
                    xmlRow.Item("ZIP").InnerXml.Trim & ", " & _
                    xmlRow.Item("COUNTRY").InnerXml.Trim, _
                    advMessageHead, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ' Blank test uses the trimmed text but the untrimmed InnerText is copied, so a
                    ' blank suggested field keeps the current window value instead of clearing it.
                    If xmlRow.Item("ADDRESS1").InnerText.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address1.Value = xmlRow.Item("ADDRESS1").InnerText
                    If xmlRow.Item("ADDRESS2").InnerText.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address2.Value = xmlRow.Item("ADDRESS2").InnerText
                    If xmlRow.Item("CITY").InnerText.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.City.Value = xmlRow.Item("CITY").InnerText
                    If xmlRow.Item("STATE").InnerText.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.State.Value = xmlRow.Item("STATE").InnerText
                    If xmlRow.Item("ZIP").InnerText.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.ZipCode.Value = xmlRow.Item("ZIP").InnerText
                    If xmlRow.Item("COUNTRY").InnerText.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Country.Value = xmlRow.Item("COUNTRY").InnerText

                    ' Set on every Yes, even if each suggested field was blank and nothing was
                    ' copied.
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.IsChanged = True
                End If
            End If
        Catch ex As Exception
            ' The return value is not used, and the method name string labels where the error came
            ' from.
            Dim MessageReturn As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(ExceptionMessage & ex.Message, "CO_nDataGridView_VendorAddressMaint", MessageBoxIcon.Exclamation, MessageBoxButtons.OK, "", Dummy, "Error")
        End Try
    End Sub


End Class
End Namespace
