' Saves the control desk's settings when the form closes. The FormClosing handler opens the shared
' connection and confirms that the database objects exist. Unless the current user is a power
' user, it then copies check states and text boxes into globals on CO_advTitaniumGP_TitaniumGP and
' writes each one as a named setting through CO_tgpSaveConfig, with Boolean settings stored as the
' strings "TRUE" or "FALSE". Every save runs in one sequential Try block, so an error at any step
' is logged once and skips all later steps, while writes and global assignments already made stay
' in effect.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler reads form controls directly, which is possible because FormClosing fires before
    ''' the controls are disposed. It keeps no state between calls, so each close saves the values
    ''' as they stand on screen at that moment.
    ''' </summary>
    Private Sub CO_frmControlDesk_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing

        Try

            Dim SqlCommand As New SqlClient.SqlCommand
            Dim SCriptPath As String = ""

            ' The shared connection is opened before the objects check and before any save. If
            ' opening fails, the outer Catch rethrows the error and no setting or global changes.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

            Dim strGPCompany As String = ""

            SqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn

            ' When this check returns False, only a message is shown and no setting is saved.
            ' Nothing in this handler cancels the close, so the window closes either way.
            If CO_advTitaniumGP_TitaniumGP.CO_SQLObjectsExist("") = False Then

                CO_advTitaniumGP_TitaniumGP.CO_advMessage(mdl001_TitaniumGP.MsgTitle, mdl001_TitaniumGP.MsgResources018, CO_MessageIcon.mIconInformation, CO_MessageButtons.mOK) 'Your SQL database does not have relevant objects needed to run TitaniumGP.  Please setup your database using the database setup program.

            Else


                ' A PowerUser value of 1 takes the empty branch, so for a power user nothing is
                ' saved and no global is touched. Any other value, 0 included, runs the full save.
                If Dynamics.Globals.PowerUser.Value = 1 Then
                Else

                    ' The whole save sequence shares this one Try. The first call that throws ends
                    ' the sequence, and the settings written before it are not rolled back.
                    Try

                        ' Items("5") looks the item up by its key, not by position. If no item has
                        ' that key, the indexer returns Nothing, Checked throws, and the inner
                        ' Catch logs the error before any setting is written. The same item is
                        ' read again for key 156777 further down.
                        If CO_lvConfig.Items("5").Checked Then CO_advTitaniumGP_TitaniumGP.CO_UseValFunction = 1 Else CO_advTitaniumGP_TitaniumGP.CO_UseValFunction = 0
                        If CO_lvConfig.Items("6").Checked Then CO_advTitaniumGP_TitaniumGP.CO_LoggingEnabled = 1 Else CO_advTitaniumGP_TitaniumGP.CO_LoggingEnabled = 0
                        ' Debug is set to 0 on every saving close, whatever the form shows.
                        CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled = 0

                        'Timeouts
                        CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout = 10
                        ' Example: "25" gives 25, and "abc" fails IsNumeric, so the default of 10
                        ' stays. "12.5" gives 12 because CInt rounds half to even, and "1,000"
                        ' passes IsNumeric but Val stops at the comma, giving 1. A huge value such
                        ' as "1e20" makes CInt overflow, which aborts the whole save through the
                        ' inner Catch.
                        If IsNumeric(CO_txtSQLTimeout.Text) Then
                            CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout = CInt(Val(CO_txtSQLTimeout.Text))
                        End If

                        ' The paste timeout defaults to 60 and follows the same parsing rules as
                        ' the SQL timeout above.
                        CO_advTitaniumGP_TitaniumGP.CO_TGPSQLPasteTimeout = 60

                        If IsNumeric(CO_txtSQLPasteTimeout.Text) Then
                            CO_advTitaniumGP_TitaniumGP.CO_TGPSQLPasteTimeout = CInt(Val(CO_txtSQLPasteTimeout.Text))
                        End If


                        Dim varConfigName As String = "CO_TGPSQLTimeout"
                        Dim varCompANY As String = ""

                        ' The timeout values are assigned to the globals before they are saved, so
                        ' the in-memory value changes even if this write fails. These first saves,
                        ' through INTERCEPT_MESSAGES, pass the user id as text. The later saves
                        ' pass an empty string in that position. The company argument is empty for
                        ' every save.
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(varConfigName, varCompANY, Dynamics.Globals.UserId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout, True)

                        varConfigName = "CO_TGPSQLPasteTimeout"
                        varCompANY = ""

                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(varConfigName, varCompANY, Dynamics.Globals.UserId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_TGPSQLPasteTimeout, True)

                        varConfigName = "CURRENCYSTACKINGVISIBLE"
                        varCompANY = ""

                        ' IIf evaluates both arms and returns an Object. The string "TRUE" or
                        ' "FALSE" is what gets stored, not a Boolean.
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(varConfigName, varCompANY, Dynamics.Globals.UserId.Value.ToString, IIf(CO_chkHideCheckBox.Checked = True, "TRUE", "FALSE"), True)

                        varConfigName = "DisableWelcomeGreeting"
                        varCompANY = ""

                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(varConfigName, varCompANY, Dynamics.Globals.UserId.Value.ToString, IIf(CO_chkDisableGreetings.Checked = True, "TRUE", "FALSE"), True)

                        varConfigName = "INTERCEPT_MESSAGES"
                        varCompANY = ""

                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(varConfigName, varCompANY, Dynamics.Globals.UserId.Value.ToString, IIf(CO_chkDisableInterceptSystemMessages.Checked = True, "TRUE", "FALSE"), True)

                        'TGP Overides PO Transfer Qty
                        ' TitaniumGP Variables
                        Dim TGPOveridesPOTransferQty As String = "TGPOVERIDESPOTRANSFERQTY"
                        ' Company Name
                        Dim TGPOveridesPOTransferQty_Comp = ""

                        ' From here on, the user argument is an empty string rather than the user
                        ' id. Each list item is found by a key equal to the setting name, so a
                        ' missing key stops every later save.
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TGPOveridesPOTransferQty, TGPOveridesPOTransferQty_Comp, "", IIf(CO_lvConfig.Items("TGPOVERIDESPOTRANSFERQTY").Checked = True, "TRUE", "FALSE"), True)

                        Dim TitaniumGP As String = "3365375"
                        ' Company Name
                        Dim CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("3365375").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "156777"
                        ' Company Name
                        CompName = ""
                        ' The value stored under key 156777 comes from list item "5", the same
                        ' item that sets CO_UseValFunction above. The two values therefore always
                        ' match after a save.
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("5").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "3365404"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("3365404").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "3365433"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("3365433").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "TITANIUMGP"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_chkTitaniumGP.Checked = True, "TRUE", "FALSE"), True)

                        ' Tracking Notes on Purchase Orders
                        TitaniumGP = "TRACKING_NOTES_ON_ORDERS"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("TRACKING_NOTES_ON_ORDERS").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "10430"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("10430").Checked = True, "TRUE", "FALSE"), True)

                        ' Windows Mail
                        TitaniumGP = "TGP_MAPISENDMAIL"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("TGP_MAPISENDMAIL").Checked = True, "TRUE", "FALSE"), True)

                        ' Turn of eeMails
                        TitaniumGP = "DISABLEEMAILPROMPTS"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("DISABLEEMAILPROMPTS").Checked = True, "TRUE", "FALSE"), True)

                        'Send eMails
                        TitaniumGP = "ENABLEEMAILPOSTINGSOUTBOUND"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("ENABLEEMAILPOSTINGSOUTBOUND").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "146313"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("146313").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "ENABLESEARCH"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_chkEnableSearch.Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "3365454"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("3365454").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "82224"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("82224").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "146366"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("146366").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "PARTNER_LOGO"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("PARTNER_LOGO").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "Partner_Logo_Location"
                        ' Company Name
                        CompName = ""
                        ' Partner_Logo_Location is stored as "TRUE" or "FALSE", taken from a list
                        ' item's check state, not from a text box.
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("Partner_Logo_Location").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "TGP_REPLACEGPDOUBLECOLOR"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("TGP_REPLACEGPDOUBLECOLOR").Checked = True, "TRUE", "FALSE"), True)

                        'DYNAMICSAP
                        TitaniumGP = "DYNAMICSAP"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("DYNAMICSAP").Checked = True, "TRUE", "FALSE"), True)

                        'dynamicsaf
                        TitaniumGP = "DYNAMICSAF"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("DYNAMICSAF").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "3365483"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("3365483").Checked = True, "TRUE", "FALSE"), True)

                        'gpadvancedHR
                        TitaniumGP = "GPADVANCEDHR"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("GPADVANCEDHR").Checked = True, "TRUE", "FALSE"), True)

                        'dynamicsfam
                        TitaniumGP = "DYNAMICSFAM"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("DYNAMICSFAM").Checked = True, "TRUE", "FALSE"), True)

                        'DYNAMICSAFS
                        TitaniumGP = "DYNAMICSAFS"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("DYNAMICSAFS").Checked = True, "TRUE", "FALSE"), True)

                        'DYNAMICSSERVICES
                        TitaniumGP = "DYNAMICSSERVICES"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("DYNAMICSSERVICES").Checked = True, "TRUE", "FALSE"), True)

                        'DYNAMICSRMC
                        TitaniumGP = "DYNAMICSRMC"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("DYNAMICSRMC").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "3305862"
                        ' Company Name
                        CompName = ""
                        ' The Excel location text is trimmed before saving. The DLL location,
                        ' partner name and support e-mail below are saved exactly as typed.
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", CO_txtSaveToExcelLoc.Text.Trim, True)

                        TitaniumGP = "156197"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_chkPerformUpdate.Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "156230"
                        ' Company Name
                        CompName = ""
                        ' This same untrimmed text is also assigned to CO_tgpUpdateLocation after
                        ' the remaining saves. That assignment runs only if none of the saves in
                        ' between throw.
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", CO_txtNewDLLLocation.Text, True)

                        TitaniumGP = "3365526"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", CO_txtPartnerName.Text, True)

                        TitaniumGP = "3365549"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", CO_txtSupportEmail.Text, True)

                        TitaniumGP = "149079"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("149079").Checked = True, "TRUE", "FALSE"), True)

                        TitaniumGP = "3365574"
                        ' Company Name
                        CompName = ""
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", IIf(CO_lvConfig.Items("3365574").Checked = True, "TRUE", "FALSE"), True)

                        ' These globals are assigned only after all the saves above have
                        ' succeeded, so an earlier failure leaves them unchanged. CBool turns
                        ' "TRUE" into True. The key-to-global pairing is exactly as written: for
                        ' example, GPADVANCEDHR feeds CO_tgpManufacturing and DYNAMICSAFS feeds
                        ' CO_tgpHumanResources.
                        CO_advTitaniumGP_TitaniumGP.CO_InterceptMessages = CBool(IIf(CO_lvConfig.Items("3365454").Checked = True, "TRUE", "FALSE"))
                        CO_advTitaniumGP_TitaniumGP.CO_tgpAnalyticalAccounting = CBool(IIf(CO_lvConfig.Items("DYNAMICSAP").Checked = True, "TRUE", "FALSE"))
                        CO_advTitaniumGP_TitaniumGP.CO_tgpProjectAccounting = CBool(IIf(CO_lvConfig.Items("DYNAMICSAF").Checked = True, "TRUE", "FALSE"))
                        CO_advTitaniumGP_TitaniumGP.CO_tgpCollections = CBool(IIf(CO_lvConfig.Items("3365483").Checked = True, "TRUE", "FALSE"))
                        CO_advTitaniumGP_TitaniumGP.CO_tgpManufacturing = CBool(IIf(CO_lvConfig.Items("GPADVANCEDHR").Checked = True, "TRUE", "FALSE"))
                        CO_advTitaniumGP_TitaniumGP.CO_tgpFixedAssets = CBool(IIf(CO_lvConfig.Items("DYNAMICSFAM").Checked = True, "TRUE", "FALSE"))
                        CO_advTitaniumGP_TitaniumGP.CO_tgpHumanResources = CBool(IIf(CO_lvConfig.Items("DYNAMICSAFS").Checked = True, "TRUE", "FALSE"))
                        CO_advTitaniumGP_TitaniumGP.CO_tgpFieldService = CBool(IIf(CO_lvConfig.Items("DYNAMICSSERVICES").Checked = True, "TRUE", "FALSE"))
                        CO_advTitaniumGP_TitaniumGP.CO_tgpRevenueExpenseDeferrals = CBool(IIf(CO_lvConfig.Items("DYNAMICSRMC").Checked = True, "TRUE", "FALSE"))

                        'TGP_COPYEMAILS
                        TitaniumGP = "TGP_COPYEMAILS"
                        ' Company Name
                        CompName = ""
                        ' The copy recipients text is trimmed before saving, like the Excel
                        ' location.
                        CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(TitaniumGP, CompName, "", CO_txtCopyRecipients.Text.Trim, True)

                        'Records Update location
                        CO_advTitaniumGP_TitaniumGP.CO_tgpUpdateLocation = CO_txtNewDLLLocation.Text


                        ' The all-users reset runs when the stored remote-control status differs
                        ' from the checkbox. The second check can run the same reset again, so
                        ' changing both checkboxes resets twice. Both checks run last, so a failed
                        ' save earlier in the block prevents any reset.
                        If Not CO_RemoteControlStatus = CO_chkTGPRemote_CloseInactiveSessions.Checked Then
                            CO_advTitaniumGP_TGPRemote.CO_ResetDayCloseConfigAllUsers()
                        End If
                        If Not CO_RemoteControlDisconnectedStatus = CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Checked Then
                            CO_advTitaniumGP_TGPRemote.CO_ResetDayCloseConfigAllUsers()
                        End If

                    Catch ex33 As Exception
                        ' The error is logged and swallowed. The window still closes, and only the
                        ' steps before the failing line have taken effect.
                        CO_advTitaniumGP_TitaniumGP.CO_advLogging(mdl001_TitaniumGP.ErrorNumbercontrolDesk, mdl001_TitaniumGP.ErrorSource003, ex33.Source, ex33.Message)
                    Finally
                    End Try

                End If
            End If

        Catch ex As Exception
            ' Errors from outside the inner Try, namely opening the connection, the objects check
            ' and the message, are rethrown unchanged to whatever raised FormClosing.
            Throw
        End Try
    End Sub

End Class
End Namespace
