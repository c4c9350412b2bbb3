' Handles a click in the customer address grid, where each cell holds one invoice address as an
' XML string. The string is parsed, a Yes/No dialog sets the address now in the address
' maintenance window beside the invoice's address, and on Yes each non-blank invoice value is
' copied into the window, which is then flagged as changed. Any failure on the way is reported
' through CO_advMessage, not thrown.
Imports System.Net.Mail
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports DictionaryConstants = Microsoft.Dexterity.Applications.DictionaryConstants
Imports SolteNix.VelveTia.Library
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Media
Imports DynamicDotNetTWAIN
Imports DynamicDotNetTWAIN.Enums
Imports System.Diagnostics.Process
Imports office = Microsoft.Office.Interop
Imports System.Drawing.Printing

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' The sender is late-bound, so it must be a grid with Rows. A header click gives RowIndex -1,
    ''' so the lookup throws and the handler ends in the catch message.
    ''' </summary>
    Public Shared Sub CO_nDataGridView_CustomerAddressMaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim oTable As Object
        Dim xmlDoc As System.Xml.XmlDocument
        Dim oTableRow As System.Xml.XmlNode
        Dim eX As Exception
        ' Never assigned, so the error message gets the default Color.
        Dim rgbBkColor As Color
        Try

            oTable = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            '''Table needs to be serialized into Xml
            xmlDoc = New System.Xml.XmlDocument
            ' An empty or DBNull cell ends the handler without a dialog or any change.
            If oTable Is Nothing OrElse oTable.GetType Is GetType(DBNull) Then
                Exit Sub
            End If
            ' Setting InnerXml parses the text, so a malformed string throws XmlException into the
            ' catch.
            xmlDoc.InnerXml = CStr(oTable)

            '''deserialize row data and place in TitaniumGP Address Maint fields
            oTableRow = xmlDoc.DocumentElement

            ' A missing Name, Address1, Address2, City, State or Zip element makes the indexer
            ' return Nothing and throws before the dialog opens. No is the default button, so
            ' pressing Enter keeps the current address. Country appears only on the window side
            ' and is never replaced.
            If MessageBox.Show("Replace the current TitaniumGP address:" & vbTab & CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Address1.Value.Trim & vbTab &
                                If(CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Address2.Value.Trim = "", "", CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Address2.Value.Trim & vbTab) &
                                CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.City.Value.Trim & ", " & CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.State.Value.Trim & ", " &
                                CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Zip.Value.Trim & ", " & CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Country.Value.Trim & vbTab & vbTab &
                                "With this new address from an invoice:" & vbTab &
                                oTableRow("Name").InnerXml.Trim & vbTab &
                                If(oTableRow("Address1").InnerXml.Trim <> "", oTableRow("Address1").InnerXml.Trim & vbTab, "") &
                                oTableRow("Address2").InnerXml.Trim & ", " & oTableRow("City").InnerXml.Trim & ", " &
                                oTableRow("State").InnerXml.Trim & ", " & oTableRow("Zip").InnerXml.Trim,
                                "Address Check", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ' Each invoice value goes into the window field of its name; the name is only shown.
                ' A blank invoice value leaves that window field unchanged. The blank check trims,
                ' but the stored value is the untrimmed InnerText.
                If oTableRow("Address1").InnerXml.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Address1.Value = oTableRow("Address1").InnerText
                If oTableRow("Address2").InnerXml.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Address2.Value = oTableRow("Address2").InnerText
                If oTableRow("City").InnerXml.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.City.Value = oTableRow("City").InnerText
                If oTableRow("State").InnerXml.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.State.Value = oTableRow("State").InnerText
                If oTableRow("Zip").InnerXml.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Zip.Value = oTableRow("Zip").InnerText
                ' Set whenever Yes is chosen, even if every invoice value was blank.
                CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.IsChanged = True
            End If

        Catch eX
            ' The method name is prefixed so the message shows which handler failed.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_nDataGridView_CustomerAddressMaint " & eX.Message, "Address Check", 0, 0, "", rgbBkColor, "")
        End Try
    End Sub


End Class
End Namespace
