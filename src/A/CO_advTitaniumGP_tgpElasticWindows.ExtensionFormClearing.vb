' Resets the extension panel added to an elastic window so that no data from the previous record
' stays on screen. CO_ClearExtensionForm blanks the form's six current keys and walks each tab
' page of the form's CO_advTabControl. On each page it clears notes, resets every control in the
' page's SaxPanel according to its exact type, and then disables it. Afterwards it matches the
' window caption, with its suffix removed, against known window names and drops the columns of one
' grid on the matching shared extension form. The shared flag CO_AllowChangeWindowStatus is saved
' before the work and restored after it, and the shared CO_cCheckBox field is overwritten along
' the way.
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Bridge.DictionaryUtility
Imports Microsoft.Dexterity.Shell
Imports System.Drawing.Printing
Imports System.Object
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Xml.Serialization
Imports System.Web.Services
Imports System.Security.Cryptography
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports GP = Microsoft.Dexterity.Applications
Imports GPSI = Microsoft.Dexterity.Applications.SystemInformation
Imports Dict = Dynamics.Dictionary
Imports Forms = System.Windows.Forms
Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Clears every input on the extension panel of an elastic window and blanks its six record
    ''' keys. It returns early, leaving everything unchanged, when the form is Nothing, the window
    ''' is not shown (extended), or it has no tab control.
    ''' </summary>
    Public Shared Sub CO_ClearExtensionForm(ByVal CO_fElastic As CO_advTitaniumGP_frmElastic)
        Dim c As daltaDex.advMultiColumnComboBox
        Dim cb As ComboBox
        Dim dg As DataGridView
        Dim dt As DateTimePicker
        Dim fs As daltaDex.advFiles
        Dim ht As daltaDex.advHtmlTextBox
        Dim lb As Label
        Dim ll As daltaDex.advLinkLabel
        Dim lv As daltaDex.advListView
        Dim pb As PictureBox
        Dim rt As daltaDex.advRichTextBox
        Dim tb As TabPage
        Dim tx As TextBox
        Dim tv As TreeView
        Dim sp As Control
        Dim sWindow As String = ""

        If CO_fElastic Is Nothing Then Exit Sub
        If Not CO_IsWindowExtended(CO_fElastic) Then Exit Sub 'A window that is not shown has nothing to clear.
        ' This runs before the tab control lookup, so it still runs when the form has no tab
        ' control and the method exits at the check below.
        CO_sConnOpen()
        Dim tc As New TabControl
        ' Controls.Item returns Nothing when no child has this name, which is the no-tab-control
        ' case tested below; the TabControl created on the line above is simply replaced.
        tc = CType(CO_fElastic.Controls.Item("CO_advTabControl"), TabControl)
        ' The caption without this suffix is the window name used for notes, the Select Case and
        ' logging; a caption "X - En Espera Principal" becomes "X", and a caption without the
        ' suffix is used unchanged.
        sWindow = Replace(CO_fElastic.Text, " - En Espera Principal", "")
        If tc Is Nothing Then Exit Sub
        ' The keys are blanked before the Try, so they stay blank even when clearing the controls
        ' later throws.
        CO_fElastic.CO_CurrentKey1 = ""
        CO_fElastic.CO_CurrentKey2 = ""
        CO_fElastic.CO_CurrentKey3 = ""
        CO_fElastic.CO_CurrentKey4 = ""
        CO_fElastic.CO_CurrentKey5 = ""
        CO_fElastic.CO_CurrentKey6 = ""
        ' Blocks window status changes while fields are reset. The Finally block restores the flag
        ' it found even when clearing fails.
        Dim CO_bAllow As Boolean = CO_AllowChangeWindowStatus
        CO_AllowChangeWindowStatus = True

        Try
            For Each tb In tc.TabPages
                If tb.Name <> "tbNotes" = True Then
                    ' Every page other than tbNotes must hold a control named notes; if it is
                    ' missing, this line throws, and the Catch skips all later pages and the grid
                    ' step.
                    If tb.Controls.Item("notes").Controls.Item("Notes") Is Nothing = True Then
                        CO_nadvNotes_Clear(sWindow)
                    End If
                End If

                ' Every tab page must also hold a SaxPanel, for the same reason.
                For Each sp In tb.Controls.Item("SaxPanel").Controls

                    ' Text is blanked here for every control except one named Note, including
                    ' buttons, labels and tagged controls that the type checks below skip.
                    If sp.Name <> "Note" Then sp.Text = ""
                    ' Only untagged controls get the type-specific reset; tagged ones are just
                    ' blanked and disabled.
                    If sp.Tag Is Nothing Then
                        ' Comparing the Boolean type test with 0 is True when the type does not
                        ' match, so buttons and labels are excluded. Since GetType equality
                        ' matches exact types only, a control derived from any listed type falls
                        ' through every branch.
                        If sp.GetType = GetType(Button) = 0 And sp.GetType = GetType(Label) = 0 Then
                            If sp.GetType = GetType(MaskedTextBox) = True Then
                                sp.Text = ""
                            ElseIf sp.GetType = GetType(ComboBox) = True Then
                                cb = CType(sp, ComboBox)
                                cb.Text = ""
                                cb.SelectedItem = Nothing
                                ' An index of -1 leaves the combo box with no selected item.
                                cb.SelectedIndex = -1
                            ElseIf sp.GetType = GetType(daltaDex.advMultiColumnComboBox) = True Then
                                c = CType(sp, daltaDex.advMultiColumnComboBox)
                                c.SelectedItem = Nothing
                                ' The visible state lives in the inner cComboBox, so its index and
                                ' text are reset as well as the outer selection.
                                c.cComboBox.SelectedIndex = -1
                                c.cComboBox.Text = ""
                                lb = CType(tb.Controls.Item("SaxPanel").Controls.Item("l" & Replace(CType(sp.Tag, String), "c", "")), Label) 'Detemine the name of the label from the control tag name by repalacing c in the tage name.
                                If lb Is Nothing = False Then lb.Text = ""
                            ElseIf sp.GetType = GetType(daltaDex.advCheckBox) = True Then
                                ' This writes the class-level CO_cCheckBox rather than a local, so
                                ' that field is left pointing at the last checkbox cleared.
                                CO_cCheckBox = CType(sp, daltaDex.advCheckBox)
                                CO_cCheckBox.Checked = False
                            ElseIf sp.GetType = GetType(PictureBox) = True Then
                                pb = CType(sp, PictureBox)
                                pb.Image = Nothing
                            ElseIf sp.GetType = GetType(DateTime) = True Then
                                dt = CType(sp, DateTimePicker)
                                dt.Value = #12/31/9999#
                            ElseIf sp.GetType = GetType(TextBox) = True Or sp.GetType.Name = "PhoneMaskedEditAdapter" = True Then
                                tx = CType(sp, TextBox)
                                tx.Text = ""
                            ElseIf sp.GetType = GetType(ListView) = True Then
                                ' ListView.Clear removes both the items and the columns.
                                CType(sp, ListView).Clear()
                            ElseIf sp.GetType = GetType(TreeView) = True Then
                                tv = CType(sp, TreeView)
                                tv.SelectedNode = Nothing
                                tv.CollapseAll()
                                ' The nodes are kept; the tree is only collapsed, deselected and
                                ' given the ButtonFace background.
                                tv.BackColor = Drawing.SystemColors.ButtonFace
                            ElseIf sp.GetType = GetType(daltaDex.advFiles) = True Then
                                fs = CType(sp, daltaDex.advFiles)
                                fs.Clear()
                                fs.BackColor = Drawing.SystemColors.ButtonFace
                            ElseIf sp.GetType = GetType(daltaDex.advDataGridView) = True Then
                                dg = CType(sp, DataGridView)
                                ' An advDataGridView with no rows or no columns is left as it is;
                                ' otherwise all columns are dropped, which also removes the data
                                ' shown.
                                If dg.RowCount > 0 And dg.ColumnCount > 0 Then
                                    dg.Columns.Clear()
                                    dg.Refresh()
                                End If
                            ElseIf sp.GetType = GetType(daltaDex.advListView) = True Then
                                lv = CType(sp, daltaDex.advListView)
                                lv.Clear()
                            ElseIf sp.GetType = GetType(daltaDex.advRichTextBox) = True Then
                                rt = CType(sp, daltaDex.advRichTextBox)
                                If Not (sp.Tag = "tbNoteLines" Or sp.Tag = "Note") = True Then
                                    rt.Text = ""
                                End If
                            ElseIf sp.GetType = GetType(daltaDex.advHtmlTextBox) = True Then
                                ht = CType(sp, daltaDex.advHtmlTextBox)
                                ht.CleanText()
                            ElseIf sp.GetType = GetType(daltaDex.advLinkLabel) = True Then
                                ll = CType(sp, daltaDex.advLinkLabel)
                                ' The link label shows 0 and loses every link, so it has no target
                                ' until filled again.
                                ll.Text = "0"
                                CO_DebugWindow("0", "", "Linklabel")
                                ll.Links.Clear()
                            End If
                        End If
                    End If
                    ' Every SaxPanel control is disabled, whatever its type or Tag.
                    sp.Enabled = False

                Next

            Next
            ' Window-specific grids live on the shared extension forms, not on CO_fElastic. Their columns
            ' are cleared regardless of row count. Only the final grid is checked for Nothing, so
            ' each intermediate control on the path must exist.
            Select Case sWindow
                Case CO_sWNCustomerMaintenance
                    If CO_fExtCustomer.Controls.Item("tc").Controls.Item("Customer").Controls.Item("tcCustomer").Controls.Item("tbBanks").Controls.Item("dgBanks") Is Nothing = False Then
                        dg = CType(CO_fExtCustomer.Controls.Item("tc").Controls.Item("Customer").Controls.Item("tcCustomer").Controls.Item("tbBanks").Controls.Item("dgBanks"), DataGridView)
                        dg.Columns.Clear()
                    End If

                Case CO_sWNCustomerAddressMaintenance
                    If CO_fExtCustAddr.Controls.Item("tc").Controls.Item("CustomerAddress").Controls.Item("tcCustomerAddress").Controls.Item("tbNotifications").Controls.Item("dgNotifications") Is Nothing = False Then
                        dg = CType(CO_fExtCustAddr.Controls.Item("tc").Controls.Item("CustomerAddress").Controls.Item("tcCustomerAddress").Controls.Item("tbNotifications").Controls.Item("dgNotifications"), DataGridView)
                        dg.Columns.Clear()
                    End If

                Case CO_sWNVendorMaintenance
                    If CO_fExtVendor.Controls.Item("tc").Controls.Item("Vendor").Controls.Item("tcVendor").Controls.Item("tbBanks").Controls.Item("dgBanks") Is Nothing = False Then
                        dg = CType(CO_fExtVendor.Controls.Item("tc").Controls.Item("Vendor").Controls.Item("tcVendor").Controls.Item("tbBanks").Controls.Item("dgBanks"), DataGridView)
                        dg.Columns.Clear()
                    End If

                Case CO_sWNVendorAddressMaintenance
                    If CO_fExtVendAddr.Controls.Item("tc").Controls.Item("VendorAddress").Controls.Item("tcVendorAddress").Controls.Item("tbNotifications").Controls.Item("dgNotifications") Is Nothing = False Then
                        dg = CType(CO_fExtVendAddr.Controls.Item("tc").Controls.Item("VendorAddress").Controls.Item("tcVendorAddress").Controls.Item("tbNotifications").Controls.Item("dgNotifications"), DataGridView)
                        dg.Columns.Clear()
                    End If

                Case CO_sWNItemMaintenance
                    If CO_fExtItem.Controls.Item("tc").Controls.Item("Item").Controls.Item("tcItem").Controls.Item("tbBins").Controls.Item("dgBins") Is Nothing = False Then
                        dg = CType(CO_fExtItem.Controls.Item("tc").Controls.Item("Item").Controls.Item("tcItem").Controls.Item("tbBins").Controls.Item("dgBins"), DataGridView)
                        dg.Columns.Clear()
                    End If

                Case CO_sWNSalesTransactionEntry
                    ' This case first checks that the SalesTransactionEntry container exists
                    ' before it reaches into it.
                    If CO_fExtSOPEntry.Controls.Item("tc").Controls.Item("SalesTransactionEntry") Is Nothing = False Then
                        If CO_fExtSOPEntry.Controls.Item("tc").Controls.Item("SalesTransactionEntry").Controls.Item("tbLineItems").Controls.Item("dgLineItems") Is Nothing = False Then
                            dg = CType(CO_fExtSOPEntry.Controls.Item("tc").Controls.Item("SalesTransactionEntry").Controls.Item("tbLineItems").Controls.Item("dgLineItems"), DataGridView)
                            dg.Columns.Clear()
                        End If
                    End If
            End Select

        Catch ex As Exception
            ' Any exception is swallowed and logged only when debugging is on; controls reset
            ' before the failure stay cleared, and later ones keep their values.
            If CO_DebugEnabled Then
                CO_advLogging("CO_ClearExtensionForm", sWindow, "", ex.Message)
            End If
        Finally
            ' The flag goes back to the value saved before the Try, whether clearing finished or
            ' failed.
            CO_AllowChangeWindowStatus = CO_bAllow
        End Try

    End Sub


End Class
End Namespace
