' Each shared handler here has the (sender, EventArgs) signature, ignores both arguments, and
' exports one open document to Excel. It first tests CO_DisabledTitaniumGP and then, in most
' handlers, CO_FreeVersion. If a tested flag is True, it shows CO_advMessage and returns without
' exporting. Otherwise it creates a CO_advTitaniumGP_tgpReportGeneration and passes it the
' document key, read from a shared window object such as CO_tnSOPEntryWindow. No state is kept
' between calls, and any exception is rethrown to whoever raised the event.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports Dialogs = Microsoft.Dexterity.Applications.Dialogs
Imports Microsoft.Dexterity.Bridge

Namespace A
Public Class CO_advTitaniumGP_tgpSaveToExcel


    Public Shared Sub CO_SOPEntryExcel(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim lo_Report As CO_advTitaniumGP_tgpReportGeneration
        ' This is never assigned, so CO_advMessage receives the default Color value.
        Dim lo_tgpcColor As System.Drawing.Color

        Try

            ' The disabled check comes first, so when both flags are set only the disabled message
            ' appears.
            If CO_DisabledTitaniumGP = True Then
                CO_advMessage("Disabled Titanium GP", "SOP Entry", "You are using the Free version of Titanium GP " & _
                        "This tool is only available in the paid versions.", "", "", lo_tgpcColor, "")
                Exit Sub
            End If

            If CO_FreeVersion = True Then
                CO_advMessage("Free Version - Titanium GP", "SOP Entry", "You are using the Free version of Titanium GP " & _
                              "This tool is only available in the paid versions.", "", "", lo_tgpcColor, "")
                Exit Sub
            End If

            lo_Report = New CO_advTitaniumGP_tgpReportGeneration
            ' The SOP type and the trimmed SOP number identify the document; Trim removes
            ' surrounding spaces from the field's string value.
            lo_Report.CO_SOPEntrySaveToExcel(CO_tnSOPEntryWindow.SopTypeDatabase.Value, CO_tnSOPEntryWindow.SopNumber.Value.ToString().Trim)
            ' This only clears the local reference; the report object is not disposed here.
            lo_Report = Nothing

        Catch
            ' A bare Throw keeps the original stack trace; nothing is logged or shown here.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Same gate-then-export pattern as CO_SOPEntryExcel, keyed by the journal entry number only.
    ''' </summary>
    Public Shared Sub CO_JEEntryExcel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lo_Report As CO_advTitaniumGP_tgpReportGeneration
        Dim lo_tgpcColor As System.Drawing.Color

        Try

            If CO_DisabledTitaniumGP = True Then
                CO_advMessage("Disabled Titanium GP", "Journal Entry", "You are using the Free version of Titanium GP " & _
                        "This tool is only available in the paid versions.", "", "", lo_tgpcColor, "")
                Exit Sub
            End If


            If CO_FreeVersion = True Then
                CO_advMessage("Free Version - Titanium GP", "Journal Entry", "You are using the Free version of Titanium GP " & _
                              "This tool is only available in the paid versions.", "", "", lo_tgpcColor, "")
                Exit Sub
            End If


            lo_Report = New CO_advTitaniumGP_tgpReportGeneration
            ' JournalEntry.Value is passed as is, without conversion to a string.
            lo_Report.CO_JEEntrySaveToExcel(CO_tnJEWindow.JournalEntry.Value)
            lo_Report = Nothing

        Catch
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Only CO_DisabledTitaniumGP is checked, so this export also runs when CO_FreeVersion is True.
    ''' </summary>
    Public Shared Sub CO_POExcel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lo_Report As CO_advTitaniumGP_tgpReportGeneration
        Dim lo_tgpcColor As System.Drawing.Color

        Try

            If CO_DisabledTitaniumGP = True Then
                CO_advMessage("Disabled Titanium GP", "Purchase Order Entry", "You are using the Free version of Titanium GP " & _
                        "This tool is only available in the paid versions.", "", "", lo_tgpcColor, "")
                Exit Sub
            End If


            lo_Report = New CO_advTitaniumGP_tgpReportGeneration
            ' The PO number is converted to a string but, unlike the SOP and receipt numbers, is
            ' not trimmed.
            lo_Report.CO_POSaveToExcel(CO_tnPOEntryWindow.PoNumber.Value.ToString())
            lo_Report = Nothing

        Catch
            Throw

        End Try

    End Sub
    ''' <summary>
    ''' Gates on both flags, then exports by the trimmed receipt number.
    ''' </summary>
    Public Shared Sub CO_ReceivingsExcel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lo_Report As CO_advTitaniumGP_tgpReportGeneration
        Dim lo_tgpcColor As System.Drawing.Color

        Try

            If CO_DisabledTitaniumGP = True Then
                CO_advMessage("Disabled Titanium GP", "Purchase Receivings Entry", "You are using the Free version of Titanium GP " & _
                        "This tool is only available in the paid versions.", "", "", lo_tgpcColor, "")
                Exit Sub
            End If

            If CO_FreeVersion = True Then
                CO_advMessage("Free Version - Titanium GP", "Inventory Transfer", "You are using the Free version of Titanium GP " & _
                              "This tool is only available in the paid versions.", "", "", lo_tgpcColor, "")
                Exit Sub
            End If

            ' A new report object is made for each export, as in every handler here.
            lo_Report = New CO_advTitaniumGP_tgpReportGeneration
            lo_Report.CO_ReceivingsSaveToExcel(CO_tnReceivingsWindow.PopReceiptNumber.Value.ToString().Trim)
            lo_Report = Nothing

        Catch
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Like CO_POExcel, this is gated only on the disabled flag.
    ''' </summary>
    Public Shared Sub CO_InventoryTransferExcel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lo_Report As CO_advTitaniumGP_tgpReportGeneration
        Dim lo_tgpcColor As System.Drawing.Color

        Try

            If CO_DisabledTitaniumGP = True Then
                CO_advMessage("Disabled Titanium GP", "Inventory Transfers", "You are using the Free version of Titanium GP " & _
                        "This tool is only available in the paid versions.", "", "", lo_tgpcColor, "")
                Exit Sub
            End If

            lo_Report = New CO_advTitaniumGP_tgpReportGeneration
            ' The document type is the fixed value 4 here, while CO_InventoryTransactionExcel
            ' reads it from its window.
            lo_Report.CO_InventorySaveToExcel(4, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString())
            lo_Report = Nothing

        Catch
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Gated on both flags; both the document type and the number come from the transaction window.
    ''' </summary>
    Public Shared Sub CO_InventoryTransactionExcel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lo_Report As CO_advTitaniumGP_tgpReportGeneration
        Dim lo_tgpcColor As System.Drawing.Color

        Try

            If CO_DisabledTitaniumGP = True Then
                CO_advMessage("Disabled Titanium GP", "Inventory Transactions", "You are using the Free version of Titanium GP " & _
                        "This tool is only available in the paid versions.", "", "", lo_tgpcColor, "")
                Exit Sub
            End If

            If CO_FreeVersion = True Then
                CO_advMessage("Free Version - Titanium GP", "Inventory Transactions", "You are using the Free version of Titanium GP " & _
                              "This tool is only available in the paid versions.", "", "", lo_tgpcColor, "")
                Exit Sub
            End If

            lo_Report = New CO_advTitaniumGP_tgpReportGeneration
            lo_Report.CO_InventorySaveToExcel(CO_tnInvTransactionWindow.IvDocumentType.Value, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString())
            lo_Report = Nothing

        Catch
            Throw

        End Try

    End Sub


End Class
End Namespace
