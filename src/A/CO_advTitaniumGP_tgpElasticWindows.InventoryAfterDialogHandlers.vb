' Handles modal dialogs and close requests raised by Dynamics GP windows through the Dexterity
' Bridge. Most after-dialog handlers record in a shared class-level flag, one per window, whether
' the user answered No to the "save your changes" prompt. The batch-posting handler answers the
' posting prompt itself, runs two SQL queries on the shared connection CO_sConn to find sales
' orders that share a customer order number, and shows the result through CO_advMessage. The PO
' entry handler also deletes records from CO_fExtPOEntry when the user confirms a line or
' item-copy delete, and one cancel handler stops the SOP batch window from closing.
Imports Dynamics
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary

Imports System.Data.SqlClient

Imports System.Xml.XPath
Imports System.Web.Mail
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    '=======CUSTOM SECTION BEGIN================

    '=======CUSTOM SECTION END==================

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnInvBatch_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
        ' One command object serves both queries, so its parameters build up: the second query
        ' runs with @CompanyName still attached and, when a company row was found, with @CustName
        ' added.
        Dim lcmd As New SqlClient.SqlCommand
        Try
            ' Opens the shared connection CO_sConn before any command uses it; it is opened again
            ' before the first query.
            CO_sConnOpen(False)

            ' STEP 1 : Intercept the dialog Message.

            Dim PONbr As String
            Dim PONbrList As String = ""
            Dim strSQLServer As String = ""
            Dim strSalesTrxList As String = ""

            lcmd.Connection = CO_sConn

            Dim lgDataReader As SqlDataReader
            ' Dialogs are matched by a substring of their text, so any other dialog passes through
            ' with its response unchanged.
            If e.Message.Contains("Do you want to post this batch to history") Then

                ' Step 2:
                ' Get the PONbr value using an SQL query that has a matching variable value 
                ' with your window screen.

                If CO_tnInvBatchWindow.IsOpen Then
                    ' The posting prompt is answered Yes before any query runs, so if a query
                    ' later throws, the catch block leaves the Yes in place and posting still goes
                    ' ahead.
                    e.Response = DialogResponse.Yes

                    Dim gtstrSQLServer As String
                    ' Returns the company's row from the system database only when TIAlwnDupPONum
                    ' is 1; without that row the duplicate-order query below is never built.
                    gtstrSQLServer = "select TICustomerName, TIAlwnDupPONum from " + CO_TGPSystemDatabase + ".dbo.TIPreCompany " + _
                                        "Where CMPANYNAM = @CompanyName" + _
                                        " and TIAlwnDupPONum = 1"

                    CO_sConnOpen(False)

                    lcmd.Connection = CO_sConn
                    lcmd.CommandType = CommandType.Text
                    lcmd.CommandText = gtstrSQLServer
                    ' The company name parameter is taken from CO_TGPTieDB, the same value that
                    ' names the company database in the second query.
                    lcmd.Parameters.AddWithValue("@CompanyName", CO_TGPTieDB.ToString)

                    'Check the query
                    Dim ltlgDataReader As SqlDataReader = lcmd.ExecuteReader()

                    'Read the Sql data table and populate the value to the message box that
                    ' will sent to the Smart List form.
                    If ltlgDataReader.Read = True Then
                        Dim strCustName As String

                        ' The customer name from TIPreCompany is the value matched against
                        ' TILookupTableId in both halves of the duplicate query.
                        strCustName = ltlgDataReader.Item("TICustomerName").ToString.Trim

                        'The value to be sent to the Smart List form if there are duplicate records.
                        strSQLServer = "Use " & CO_TGPSystemDatabase & "  " & _
                            "select SOPNUMBE " & _
                            "from " & CO_TGPTieDB & ".[dbo].SOP30200 SOP " & _
                            "Inner Join " & CO_TGPSystemDatabase & ".[dbo].TIMaintainLookups COs on COs.TILookupPrimaryKeyId = SOP.CUSTNMBR " & _
                                "and COs.TILookupTableId = @CustName " & _
                                "and COs.TILookupCategoryValue = 'Customer Order No' " & _
                            "Where DOCTYPE = 2 and VOIDSTTS = 0 and BACHNUMB not like 'PMA%' " & _
                            "and COs.TILookupDescription in " & _
                            "( " & _
                                "select COs.TILookupDescription " & _
                                "from " & CO_TGPTieDB & ".[dbo].SOP30200 SOP " & _
                                "Inner Join " & CO_TGPSystemDatabase & ".[dbo].TIMaintainLookups COs on COs.TILookupPrimaryKeyId = SOP.CUSTNMBR " & _
                                    "and COs.TILookupTableId = @CustName " & _
                                    "and COs.TILookupCategoryValue = 'Customer Order No' " & _
                                "Where DOCTYPE = 2 and VOIDSTTS = 0 and BACHNUMB not like 'PMA%' " & _
                                "and SOP.SOPTYPE = " & CO_tnJEWindow.JournalEntry.Value.ToString & _
                                " Group by COs.TILookupDescription " & _
                                "Having count (COs.TILookupDescription ) > 1 " & _
                            ") " & _
                            "Group by SOPNUMBE Having Count(SOPNUMBE) > 1"
                        ' @CustName is added only in this branch, matching the only case where
                        ' strSQLServer receives query text.
                        lcmd.Parameters.AddWithValue("@CustName", strCustName)

                    End If
                    ' The first reader must be closed before the same command and connection can
                    ' open another reader, because a SqlConnection allows only one open reader
                    ' unless multiple active result sets are enabled.
                    ltlgDataReader.Close()

                    ' Get the value to be displayed in the smart list message.
                    lcmd.CommandType = CommandType.Text
                    ' strSQLServer holds query text only when the company lookup returned a row.
                    lcmd.CommandText = strSQLServer
                    lgDataReader = lcmd.ExecuteReader()

                    ' Only the first row is read, so the message names a single SOP number even
                    ' when the query returns several.
                    If lgDataReader.Read = True Then

                        ' PONbr holds the heading line of the message, not a PO number.
                        PONbr = "The following Sales Orders have duplicate Customer Order No(s) :"
                        strSalesTrxList = lgDataReader!SOPNUMBE.ToString

                    Else
                        PONbr = "No Orders with Duplicate PO Nbr found."
                    End If

                    ' This instruction is added to the message whether or not duplicates were
                    ' found.
                    PONbrList = "Please create a new Batch to execute these orders and Undrop the remaining orders."

                    'Show Error Message
                    CO_advMessage("SOP Type : " & CO_tnJEWindow.JournalEntry.Value.ToString & vbCrLf & PONbr & vbCrLf & strSalesTrxList & vbCrLf & vbCrLf & PONbrList)
                    ' Runs the OK button's validate script on the error message window and then
                    ' closes that form, so the user is not left to dismiss it.
                    CO_tnSyErrorMessage.OkButton.RunValidate()
                    CO_tnSyErrorMessage.Close()
                End If
            End If
        Catch ex As Exception
            ' Errors are written to the trace log and not rethrown, so GP continues with whatever
            ' response was already set on the dialog.
            System.Diagnostics.Trace.TraceError("CO_tnInvBatch_BeforeDialog: " & ex.ToString)
        End Try
    End Sub


    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnCustAddr_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        're-workaround for the late binding on custom forms by attaching the CO to the window after dialog
        'This CO was used to change the behavior of the X (Close Button) on the window (instead of closing window this will send
        'defined exit key. We needed to run the CO again since it does not automaticall bind to the new custom Form for the CO
        'to work. 
        Try
            ' True only when the save prompt is answered No. Any other dialog on this window, or a
            ' Yes or Cancel answer, resets the flag to False, so the flag always reflects the most
            ' recent dialog.
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_CustAddr = True
            Else
                CO_CancelWindowClose_CustAddr = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnProspects_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' Exceptions are swallowed, so if reading the message or response fails,
        ' CO_CancelWindowClose_Prospects keeps its previous value.
        Try
            'to capture the message and the response of the user.
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_Prospects = True
            Else
                CO_CancelWindowClose_Prospects = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnSOPBatch_Cancel(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        ' Every close request this event reports is cancelled; the message then tells the user why
        ' the window stayed open.
        e.Cancel = True
        System.Windows.Forms.MessageBox.Show("SOP Batches cannot be closed unless a Supervisor Password is entered.")

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnCustomerItem_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' Same rule as the other windows: CO_CancelWindowClose_CustomerItem is set only by a No
        ' answer to the save prompt and cleared by any other dialog.
        Try
            'to capture the message and the response of the user.
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_CustomerItem = True
            Else
                CO_CancelWindowClose_CustomerItem = False
            End If
        Catch ex As Exception
        End Try

    End Sub
    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnEmployee_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' The employee window's flag follows the same No-to-save rule; a failure inside the try
        ' block leaves it unchanged.
        Try
            'to capture the message and the response of the user.
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_Employee = True
            Else
                CO_CancelWindowClose_Employee = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnInvTran_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' Inventory transaction window: the flag turns True on a No answer to the save prompt and
        ' False after every other dialog.
        Try
            'capture the message and then return the return the correct response
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_InvTran = True
            Else
                CO_CancelWindowClose_InvTran = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnInvXfer_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' The transfer window writes CO_CancelWindowClose_InvTransfer, a different flag from the
        ' one the transaction handler above sets.
        Try
            'capture the message and then return the return the correct response
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_InvTransfer = True
            Else
                CO_CancelWindowClose_InvTransfer = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnIvBinToBin_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' Bin-to-bin transfer window; each bin-to-bin variant below keeps its own flag, so one
        ' window's answer never affects another's.
        Try
            'capture the message and then return the return the correct response
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_IvBinToBinTransfer = True
            Else
                CO_CancelWindowClose_IvBinToBinTransfer = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Bin-to-bin inquiry window: the flag follows the same save-prompt rule as the transfer window
    ''' but is stored separately.
    ''' </summary>
    Public Shared Sub CO_tnIvBinToBinInquiry_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        Try
            'to capture the message and the response of the user.
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_IvBinToBinInquiry = True
            Else
                CO_CancelWindowClose_IvBinToBinInquiry = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnIvBinToBinLot_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' The lot transfer variant writes only CO_CancelWindowClose_IvBinToBinLotTransfer.
        Try
            'capture the message and then return the return the correct response
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_IvBinToBinLotTransfer = True
            Else
                CO_CancelWindowClose_IvBinToBinLotTransfer = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnIvBinToBinSerial_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' The serial transfer variant writes only CO_CancelWindowClose_IvBinToBinSerialTransfer.
        Try
            'capture the message and then return the return the correct response
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_IvBinToBinSerialTransfer = True
            Else
                CO_CancelWindowClose_IvBinToBinSerialTransfer = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnIvBinToBinLotInquiry_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' The lot inquiry variant: True after No to the save prompt, False after any other dialog.
        Try
            'to capture the message and the response of the user.
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_IvBinToBinLotInquiry = True
            Else
                CO_CancelWindowClose_IvBinToBinLotInquiry = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnIvBinToBinSerialInquiry_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' The serial inquiry variant: the same rule applied to its own flag.
        Try
            'capture the message and then return the return the correct response
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_IvBinToBinSerialInquiry = True
            Else
                CO_CancelWindowClose_IvBinToBinSerialInquiry = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnSiteBinMaint_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' Site bin maintenance window: the flag is recomputed after every modal dialog on the
        ' window.
        Try
            'to capture the message and the response of the user.
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_SiteBinMaint = True
            Else
                CO_CancelWindowClose_SiteBinMaint = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnItem_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' Item window: the flag is recomputed after every modal dialog on the window.
        Try
            'to capture the message and the response of the user.
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_Item = True
            Else
                CO_CancelWindowClose_Item = False
            End If
        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Public Shared Sub CO_tnPOEntry_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)

        ' The save-prompt flag is set first; the two delete checks that follow are separate Ifs,
        ' each keyed on its own message text.
        Try
            'to capture the message and the response of the user.
            If e.Message.Contains("Do you want to save your changes?") And e.Response = Microsoft.Dexterity.Bridge.DialogResponse.No Then
                CO_CancelWindowClose_POEntry = True
            Else
                CO_CancelWindowClose_POEntry = False
            End If

            'to capture the message and the response of the user.

            If e.Message.Contains("Do you want to delete the selected line?") Then
                ' Only a Yes answer deletes. The PO number is trimmed and passed as the fourth
                ' argument, with the third argument omitted.
                If e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Yes Then
                    CO_DeleteRecord(CO_fExtPOEntry, False, _
                                    , CO_tnPOEntryWindow.PoNumber.Value.ToString.Trim)
                    ' Debug.Print writes only in debug builds.
                    Debug.Print("Route To After Dialog")
                End If
            End If

            ' Here the third argument is an empty string and the PO number is not trimmed. Vendor,
            ' item number, line number and Ord are read from the window as it stands after the
            ' dialog closes.
            If e.Message.Contains("Do you want to delete this Item Copy?") Then
                If e.Response = Microsoft.Dexterity.Bridge.DialogResponse.Yes Then
                    CO_DeleteRecord(CO_fExtPOEntry, False, "", _
                                    CO_tnPOEntryWindow.PoNumber.Value.ToString, _
                                    CO_tnPOEntryWindow.VendorId.Value.ToString, _
                                    CO_tnPOEntryWindow.LineScroll.ItemNumber.Value.ToString, _
                                    CO_tnPOEntryWindow.LineScroll.LineNumber.Value.ToString, _
                                    CO_tnPOEntryWindow.Ord.Value.ToString)
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

  
End Class
End Namespace
