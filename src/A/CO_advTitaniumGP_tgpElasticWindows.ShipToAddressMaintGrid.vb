' Handles a cell event from a data grid whose cells hold XML address fragments, offering to copy
' that address into the vendor address window. The clicked cell's string is parsed, and the
' window's current Address1, Address2, City, State, ZipCode and Country values are shown beside
' the parsed ones in a Yes/No prompt. On Yes, each non-blank element overwrites its window field
' and the window is flagged as changed. Any exception is reported through CO_advMessage instead of
' propagating.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.VisualBasic
Imports ADV.Controls
Imports System.IO.Compression
Imports System.IO
Imports com.coolutils.TX

Imports EnterpriseWebServices.TitaniumWebSvc
Imports tgpSvc2014

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' sender is used late-bound, so it only needs Rows(...).Cells(...).Value. The cell value must
    ''' be an XML string whose root element has child elements Address1, Address2, City, State, Zip
    ''' and Country.
    ''' </summary>
    Public Shared Sub CO_nDataGridView_SOPShipTpAddressMaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim rowval As Object
        Dim doc As System.Xml.XmlDocument 'Create new xml document
        Dim xmlNodeY As System.Xml.XmlNode 'Create new node
        Dim msgColor As System.Drawing.Color
        Try
            rowval = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            doc = New System.Xml.XmlDocument()

            '*********** Load the recieved columns into a new xml file *************
            If rowval Is Nothing OrElse rowval.GetType Is GetType(DBNull) Then
                ' An empty database cell, or one holding Nothing, is skipped silently.
                Exit Sub
            Else


                ' Setting InnerXml parses the string. Malformed XML throws here and goes to the
                ' Catch.
                doc.InnerXml = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                xmlNodeY = doc.DocumentElement


                Dim msgbox1 As String
                ' The prompt shows the current window address, a blank line, then the proposed
                ' address. Each address is one street line, an optional Address2 line, and "City,
                ' State, Zip, Country". For example, a current value of "1 A St" with a blank
                ' Address2 gives "1 A St" followed directly by "Town, ST, 00000, US". If any of
                ' the six elements is absent, Item returns Nothing and reading InnerXml throws
                ' before the prompt appears.
                msgbox1 = String.Concat("Would you like to updated the Ship To information?" & vbNewLine, _
                                        (CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address1, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String))).Value.Trim, vbNewLine, _
                         If(CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address2, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.Trim = "", "", (CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address2, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String))).Value.Trim & vbNewLine), _
                                       (CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.City, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String))).Value.Trim, ", ", _
                                       (CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.State, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String))).Value.Trim, ", ", _
                                       (CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.ZipCode, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String))).Value.Trim, ", ", _
                                       (CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Country, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String))).Value.Trim, vbNewLine & vbNewLine, _
                      xmlNodeY.Item("Address1").InnerXml.Trim, vbNewLine, _
                      If(xmlNodeY.Item("Address2").InnerXml.Trim = "", "", xmlNodeY.Item("Address2").InnerXml.Trim & vbNewLine), _
                      xmlNodeY.Item("City").InnerXml.Trim, ", ", _
                      xmlNodeY.Item("State").InnerXml.Trim, ", ", _
                      xmlNodeY.Item("Zip").InnerXml.Trim, ", ", _
                      xmlNodeY.Item("Country").InnerXml.Trim)


                ' Button2 (No) is the default, so pressing Enter leaves the window untouched.
                If System.Windows.Forms.MessageBox.Show(msgbox1, "Sample Escrow Services", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                    ' The blank test uses trimmed InnerXml, but the copied value is InnerText, so
                    ' entities are decoded and surrounding spaces are kept. A blank element keeps
                    ' the window's existing value rather than clearing it.
                    If CType(xmlNodeY.Item("Address1").InnerXml.Trim, String) <> "" Then
                        CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address1, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value = xmlNodeY.Item("Address1").InnerText
                    End If

                    If CType(xmlNodeY.Item("Address2").InnerXml.Trim, String) <> "" Then
                        CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address2, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value = xmlNodeY.Item("Address2").InnerText
                    End If

                    If CType(xmlNodeY.Item("City").InnerXml.Trim, String) <> "" Then
                        CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.City, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value = xmlNodeY.Item("City").InnerText
                    End If

                    If CType(xmlNodeY.Item("State").InnerXml.Trim, String) <> "" Then
                        CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.State, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value = xmlNodeY.Item("State").InnerText
                    End If

                    If CType(xmlNodeY.Item("Zip").InnerXml.Trim, String) <> "" Then
                        ' The XML element is named Zip but fills the window's ZipCode field.
                        CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.ZipCode, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value = xmlNodeY.Item("Zip").InnerText
                    End If

                    If CType(xmlNodeY.Item("Country").InnerXml.Trim, String) <> "" Then
                        CType(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Country, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value = xmlNodeY.Item("Country").InnerText
                    End If
                    ' This is set whenever Yes is chosen, even if every element was blank and
                    ' nothing was copied.
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.IsChanged = True
                End If
            End If

        Catch EX As System.Exception
            ' Fields already assigned before a failure keep their new values; this message only
            ' reports the exception text.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(String.Concat(
                "There was an error processing you request: ",
                EX.Message), "Sample Escrow Services", MessageBoxButtons.OK, MessageBoxIcon.Error, "", msgColor, "")
            Exit Sub
        End Try

    End Sub
End Class
End Namespace
