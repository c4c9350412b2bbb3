' Empties the notes grid on one of several shared extension forms, chosen by window name. Each
' branch walks the same chain of nested panels (pnlStdTab, pnlStdMain, pnlStdBottom, kbpnlNotes)
' on a form held in a shared field of CO_advTitaniumGP_TitaniumGP. It casts the last control to
' daltaDex.advNotes and clears its grid rows. That form must already be assigned and contain this
' chain before the call, or the failure is absorbed by the catch.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' Clears the notes grid on the window named by CO_sWindowName. A name that matches no case clears
    ''' nothing, and any exception is swallowed, so callers never learn whether the clear happened.
    ''' </summary>
    Public Shared Sub CO_nadvNotes_Clear(ByVal CO_sWindowName As String)
        Dim oNote As daltaDex.advNotes
        Try
            oNote = New daltaDex.advNotes
            ' Case labels compare strings exactly and by value, so CO_sWindowName must equal the
            ' window-name constant to match.
            Select Case CO_sWindowName
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance
                    ' Controls(name) finds a child by its Name, so a missing panel anywhere in the
                    ' chain yields Nothing and the next step throws. A control of another type
                    ' makes CType throw. Either way the grid is left untouched.
                    oNote = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtItem.Controls("pnlStdTab").Controls("pnlStdMain").Controls("pnlStdBottom").Controls("kbpnlNotes"), daltaDex.advNotes)
                    ' Rows.Clear removes the grid's rows but keeps its columns. On a grid bound to
                    ' a data source the DataGridView throws instead, and the catch hides that too.
                    oNote.dgvNotes.Rows.Clear()
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry
                    oNote = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry.Controls("pnlStdTab").Controls("pnlStdMain").Controls("pnlStdBottom").Controls("kbpnlNotes"), daltaDex.advNotes)
                    oNote.dgvNotes.Rows.Clear()
                ' The remaining branches differ only in which shared form field they read. A new
                ' window therefore needs its own name constant and a form with the same panel
                ' chain.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance
                    oNote = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer.Controls("pnlStdTab").Controls("pnlStdMain").Controls("pnlStdBottom").Controls("kbpnlNotes"), daltaDex.advNotes)
                    oNote.dgvNotes.Rows.Clear()
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance
                    oNote = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr.Controls("pnlStdTab").Controls("pnlStdMain").Controls("pnlStdBottom").Controls("kbpnlNotes"), daltaDex.advNotes)
                    oNote.dgvNotes.Rows.Clear()
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry
                    oNote = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry.Controls("pnlStdTab").Controls("pnlStdMain").Controls("pnlStdBottom").Controls("kbpnlNotes"), daltaDex.advNotes)
                    oNote.dgvNotes.Rows.Clear()
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance
                    oNote = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtVendor.Controls("pnlStdTab").Controls("pnlStdMain").Controls("pnlStdBottom").Controls("kbpnlNotes"), daltaDex.advNotes)
                    oNote.dgvNotes.Rows.Clear()
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance
                    oNote = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr.Controls("pnlStdTab").Controls("pnlStdMain").Controls("pnlStdBottom").Controls("kbpnlNotes"), daltaDex.advNotes)
                    oNote.dgvNotes.Rows.Clear()
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry
                    oNote = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry.Controls("pnlStdTab").Controls("pnlStdMain").Controls("pnlStdBottom").Controls("kbpnlNotes"), daltaDex.advNotes)
                    oNote.dgvNotes.Rows.Clear()
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry
                    ' If CO_fExtSOPEntry is Nothing, the first Controls call throws before any row
                    ' is cleared.
                    oNote = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry.Controls("pnlStdTab").Controls("pnlStdMain").Controls("pnlStdBottom").Controls("kbpnlNotes"), daltaDex.advNotes)
                    oNote.dgvNotes.Rows.Clear()
            End Select
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
