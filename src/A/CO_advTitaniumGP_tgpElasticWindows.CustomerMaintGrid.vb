' Handles a cell event on the customer maintenance grid. It parses the clicked cell as an XML
' address and asks the user to replace the customer window's current address with it. If the user
' answers Yes, it copies each non-blank XML part into the matching customer window field and marks
' the window changed. Any failure, such as malformed XML or a missing element, is reported through
' one error message.
#Region " Imports "

Imports System.Xml

#End Region

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows


#Region " Window: 'atg.customerMaint'  Component: 'dataGridView'  Region: 'top' "

    ''' <summary>
    ''' The sender is late-bound, so Rows and Cells resolve at run time. The cell must hold an XML
    ''' string whose root has child elements ATC, AddressTwo, City, State, CountryCode and Country.
    ''' </summary>
    Public Shared Sub CO_nDataGridView_CustomerMaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Try


            Dim ItemCheck
            ItemCheck = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim xmlDoc As New XmlDocument
            ' With no resolver, external resources referenced by the XML are not fetched while it
            ' is parsed.
            xmlDoc.XmlResolver = Nothing

            ' An empty or DBNull cell ends the handler before any parsing or prompt.
            If ItemCheck Is Nothing OrElse ItemCheck.GetType() Is GetType(System.DBNull) Then
                Exit Sub
            End If
            Dim root As XmlNode

            xmlDoc.InnerXml = CType(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, String)

            root = xmlDoc.DocumentElement

            ' A missing element makes root.Item return Nothing, so reading InnerXml throws, and
            ' the Catch below handles it. A blank second address line is left out of the prompt
            ' entirely, so an AddressTwo of "  " adds no line.
            If MessageBox.Show("Do you want to import information for " & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Address1.Value.Trim & vbCr _
                                        & "" & If(CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Address2.Value.Trim = "", "", CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Address2.Value.Trim & vbCr) _
                                        & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.City.Value.Trim & ", " & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.State.Value.Trim & ", " & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Zip.Value.Trim & ", " _
                                        & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Country.Value.Trim & vbCr _
                                       & " with the following information?" & vbCr _
                                       & "" & vbCr _
                                       & root.Item("ATC").InnerXml.Trim & vbCr _
                                       & If(root.Item("AddressTwo").InnerXml.Trim = "", "", root.Item("AddressTwo").InnerXml.Trim & vbCr) _
                                       & root.Item("City").InnerXml.Trim & ", " & root.Item("State").InnerXml.Trim & ", " & root.Item("CountryCode").InnerXml.Trim & ", " _
                                       & root.Item("Country").InnerXml.Trim _
                                       , "Address Information", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                ' Answering No leaves every field and IsChanged untouched.
                Exit Sub

            End If

            ' Blank or whitespace parts keep the existing field. Values are written untrimmed, as
            ' unescaped text.
            If root.Item("ATC").InnerXml.Trim <> "" Then
                CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Address1.Value = root.Item("ATC").InnerText
            End If
            If root.Item("AddressTwo").InnerXml.Trim <> "" Then
                CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Address2.Value = root.Item("AddressTwo").InnerText
            End If
            If root.Item("City").InnerXml.Trim <> "" Then
                CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.City.Value = root.Item("City").InnerText
            End If
            If root.Item("State").InnerXml.Trim <> "" Then
                CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.State.Value = root.Item("State").InnerText
            End If
            If root.Item("CountryCode").InnerXml.Trim <> "" Then
                ' The CountryCode element goes into the Zip field, the same position it takes in
                ' the prompt.
                CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Zip.Value = root.Item("CountryCode").InnerText
            End If
            If root.Item("Country").InnerXml.Trim <> "" Then
                CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Country.Value = root.Item("Country").InnerText
            End If
            ' This is set even when every part was blank and no field was written.
            CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.IsChanged = 1
        Catch ex As Exception

            ' The exception text is appended to the message, which is shown with an OK-only
            ' button.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error Importing Address Information ..." & ex.Message, "Error Log", 16, vbOK, "", , vbOKOnly)


        End Try
    End Sub

#End Region
End Class
End Namespace
