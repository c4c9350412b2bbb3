' Handles a DataGridView cell event whose cell holds an XML address. It shows the vendor window's
' current address next to the grid's address in a Yes/No warning. On Yes, it copies each non-blank
' XML field into the matching vendor window field and marks the window as changed. Any exception
' is reported through the shared message routine rather than raised to the grid. The vendor window
' reached through CO_tnVendorWindow must exist when the event fires.
Imports Microsoft.VisualBasic
Imports System
Imports System.Environment
Imports System.IO.Path
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports DynamicDotNetTWAIN
Imports DynamicDotNetTWAIN.Twain
Imports DynamicDotNetTWAIN.Twain32
Imports VB = Microsoft.VisualBasic
Imports System.Xml
Imports System.Reflection.Emit
Imports Microsoft.Dexterity.Bridge
Imports advUpdateTools
Imports advSelectionTools

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
''' <summary>
''' sender is typed as Object, so Rows and Cells are late-bound and resolved at run time against the
''' grid that raised the event.
''' </summary>
Public Shared Sub CO_nDataGridView_VendorMaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim messageColor As Color
        Try
            Dim colVal = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim docData As New XmlDocument
            ' Exit Try jumps past End Try, so a Nothing or DBNull cell ends the handler quietly
            ' without showing a dialog.
            If colVal Is Nothing OrElse colVal.GetType Is GetType(DBNull) Then Exit Try
            ' Assigning InnerXml parses the cell text, so text that is not well-formed XML throws
            ' XmlException into the Catch below.
            docData.InnerXml = CStr(colVal)
            Dim root As XmlNode = docData.DocumentElement
            ' root.Item returns Nothing for an absent child, so a missing Address1, Address2,
            ' City, State, ZIP or Country element throws NullReferenceException here. Address2
            ' gets its own line only when it is non-blank.
            Dim result = MessageBox.Show("Select OK to overwrite current data with DataGrid values" & VB.vbNewLine & "We're in Edit Mode even though we are not in Edit Mode ... Address:" & CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Address1.Value.Trim() & VB.vbNewLine & (If(CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Address2.Value.Trim() = "", "", CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Address2.Value.Trim() & VB.vbNewLine)) & CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.City.Value.Trim() & ", " & CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.State.Value.Trim() & ", " & CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.ZipCode.Value.Trim() & ", " & CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Country.Value.Trim() & VB.vbNewLine & "New Address:" & root.Item("Address1").InnerXml.Trim() & VB.vbNewLine & (If(root.Item("Address2").InnerXml.Trim() = "", "", root.Item("Address2").InnerXml.Trim() & VB.vbNewLine)) & root.Item("City").InnerXml.Trim() & ", " & root.Item("State").InnerXml.Trim() & ", " & root.Item("ZIP").InnerXml.Trim() & ", " & root.Item("Country").InnerXml.Trim(), "WARNING", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            If result = System.Windows.Forms.DialogResult.Yes Then
                ' Blank elements keep the current value. The test uses InnerXml, but the value
                ' written is InnerText, so entities are decoded: <City>A &amp; B</City> stores "A
                ' & B".
                If root.Item("Address1").InnerXml.Trim() <> "" Then
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Address1.Value = root.Item("Address1").InnerText
                End If
                If root.Item("Address2").InnerXml.Trim() <> "" Then
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Address2.Value = root.Item("Address2").InnerText
                End If
                If root.Item("City").InnerXml.Trim() <> "" Then
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.City.Value = root.Item("City").InnerText
                End If
                If root.Item("State").InnerXml.Trim() <> "" Then
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.State.Value = root.Item("State").InnerText
                End If
                If root.Item("ZIP").InnerXml.Trim() <> "" Then
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.ZipCode.Value = root.Item("ZIP").InnerText
                End If
                If root.Item("Country").InnerXml.Trim() <> "" Then
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Country.Value = root.Item("Country").InnerText
                End If
                ' Runs on every Yes answer, even when all six elements were blank and nothing was
                ' copied.
                CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.IsChanged = True
            End If
        Catch ex As Exception
            ' messageColor is never assigned, so its default Color value is passed. The handler
            ' name is passed as the message's source.
            Dim cancelClose As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("ERROR:" & vbNewLine & ex.Message, "CO_nDataGridView_VendorMaint", MessageBoxButtons.OK, MessageBoxIcon.Error, "", messageColor, "")
        End Try
    End Sub
End Class
End Namespace
