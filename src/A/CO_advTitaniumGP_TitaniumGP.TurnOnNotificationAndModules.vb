' Shared start-up routines of the add-in class that switch on individual features: a tray
' notification icon with its context menu and greeting text, and event hooks on Collections, Fixed
' Assets and Analytical Accounting windows. Each routine checks shared Boolean flags (module
' present, feature enabled) before acting. Form, window and handler references are kept in shared
' fields so handlers in the elastic-window, paste and function classes can use them. Each routine
' has its own Try block, so an error in one is reported in a message box and does not stop the
' others from being called.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge


Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements IDexterityAddIn

#Region "Declarations"

#End Region

    ''' <summary>
    ''' When e is True, the balloon tip title, icon and greeting text are filled in; with False the
    ''' icon and menu are set up without them.
    ''' </summary>
    Public Shared Sub CO_TurnOnNotification(Optional ByVal e As Boolean = True)

        ' A new NotifyIcon is created on every call, so its menu, icon and handlers are set again
        ' below. The previous icon is unhooked and disposed first so it does not stay in the tray.
        If CO_NotificationIcon IsNot Nothing Then
            RemoveHandler CO_NotificationIcon.DoubleClick, AddressOf CO_NotificationIcon1_DoubleClick
            RemoveHandler CO_NotificationIcon.Click, AddressOf CO_NotificationIcon1_Click
            CO_NotificationIcon.Dispose()
        End If
        CO_NotificationIcon = Nothing
        CO_NotificationIcon = New System.Windows.Forms.NotifyIcon()

        Try
            ' Count is compared with False, which converts to 0, so the shared menu is built only
            ' while it is empty. On the first call Count is 0 and every item is added; later calls
            ' skip this block, so flag changes after that do not alter the menu.
            If CO_NotificationMenu.Items.Count = False Then
                CO_NotificationMenu.Items.Add("-")
                CO_NotificationMenu.Items.Add("Configure", My.Resources.Resources.T, AddressOf CO_NotificationIcon1_Config)
                CO_NotificationMenu.Items(0).Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold)
                CO_NotificationMenu.Items.Add("-")
                If CO_EnabledSearch = True Then
                    CO_NotificationMenu.Items.Add("Search", My.Resources.Resources.Field_Lookup, AddressOf CO_NotificationIcon1_Search)
                End If
                If CO_EnabledExecute = True Then
                    CO_NotificationMenu.Items.Add("Execute", My.Resources.Resources.tab_page_dynamic, AddressOf CO_NotificationIcon1_Execute)
                End If
                CO_NotificationMenu.Items.Add("Windows", CO_advTitaniumGP_My_Resources_Resources.tab_icon_extension, AddressOf CO_NotificationIcon1_Windows)
                CO_NotificationMenu.Items.Add("Feedback", My.Resources.Resources.tab_icon_favourites, AddressOf CO_NotificationIcon1_Feedback)
                CO_NotificationMenu.Items.Add("Messages", My.Resources.Resources.tab_icon_favourites, AddressOf CO_NotificationIcon1_Messages)
                ' The RDA entry needs the feature flag, the new-features flag and the enabled flag
                ' all True; its green or white flag icon shows whether the remote control is
                ' loaded.
                If CO_rFeatureTGPRemoteControl = True And CO_NewFeaturesOn = True Then
                    If CO_TGPRemoteControlEnabled = True Then
                        If CO_TGPRemoteControlLoaded = True Then
                            CO_NotificationMenu.Items.Add("TGP RDA", My.Resources.Resources.tab_flag_green, AddressOf CO_NotificationIcon1_RemoteControl)
                        Else
                            CO_NotificationMenu.Items.Add("TGP RDA", My.Resources.Resources.tab_flag_white, AddressOf CO_NotificationIcon1_RemoteControl)
                        End If
                    End If
                End If
                CO_NotificationMenu.Items.Add("-")
                CO_NotificationMenu.Items.Add("About", My.Resources.Resources.tab_icon_info, AddressOf CO_NotificationIcon1_About)
            End If

            CO_NotificationIcon.Icon = My.Resources.Resources.T1
            ' A freshly created NotifyIcon has no context menu, so the shared menu is attached on
            ' every call.
            If CO_NotificationIcon.ContextMenuStrip Is Nothing Then CO_NotificationIcon.ContextMenuStrip = CO_NotificationMenu
            CO_NotificationIcon.Visible = True
            If e = True Then
                CO_NotificationIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
                Dim user As String
                ' The IDs MANAGER and SA.DYNAMICS, in any case and with surrounding spaces
                ' trimmed, are greeted as "Developer". Other users get the second space-separated
                ' word of their user name in proper case, e.g. "ap clerk" gives "Clerk". A name
                ' without a space has no element 1, so the exception jumps to the Catch below.
                If Dynamics.Globals.UserId.Value.ToUpper.Trim = "MANAGER" Or Dynamics.Globals.UserId.Value.ToUpper.Trim = "SA.DYNAMICS" Then
                    user = "Developer"
                Else
                    user = StrConv(Dynamics.Globals.UserName.Value.ToString.Split(Chr(32))(1), VbStrConv.ProperCase)
                End If
                CO_NotificationIcon.BalloonTipTitle = "advTitaniumGP"
                ' "." remains the text whenever the config check below returns something other
                ' than an empty string.
                CO_NotificationIcon.BalloonTipText = "."
                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_Config", "CO_Config", Dynamics.Globals.UserId.Value.ToString, "", False, False) = "" Then
                    ' Hours 0 to 11 give morning, 12 to 17 afternoon and 18 to 23 evening. For
                    ' example, at 17:45 the hour is 17, which selects afternoon.
                    Dim dthour As Integer = DateTime.Now.Hour
                    If dthour < 12 Then
                        CO_NotificationIcon.BalloonTipText = "Good Morning " + user
                    ElseIf dthour >= 12 And dthour <= 17 Then
                        CO_NotificationIcon.BalloonTipText = "Good Afternoon " + user
                    ElseIf dthour > 17 Then
                        CO_NotificationIcon.BalloonTipText = "Good Evening " + user
                    End If

                End If
            End If

            ' These handlers are attached to the new icon only after everything above succeeds;
            ' the old icon's handlers were removed at the top, so each icon carries one
            ' subscription of each.
            AddHandler CO_NotificationIcon.DoubleClick, AddressOf CO_NotificationIcon1_DoubleClick
            AddHandler CO_NotificationIcon.Click, AddressOf CO_NotificationIcon1_Click


        Catch ex As Exception
            ' The machine name is logged with the message before the error is shown, and any step
            ' after the failing line, including the click handlers, is skipped.
            Call CO_advLogging("Notification", "Turn on error; Please report to dev team:", "Computer: " & My.Computer.Name, ex.Message)
            Dim result As DialogResult = MessageBox.Show(ex.Message, "advTitaniumGP Error")

        End Try

    End Sub

    ''' <summary>
    ''' Form and window references are stored whenever the Collections module flag is set, while the
    ''' menu entry and window events are hooked only when elastic windows are also enabled. No
    ''' handler is removed here, so each further call adds another subscription.
    ''' </summary>
    Public Shared Sub CO_TurnOnCollections()

        Try
            If CO_tgpCollections = True Then
                CO_tn_frmCollectMgt = Microsoft.Dexterity.Applications.AdvTrexCollections.Forms.CnCustomerNotes

                CO_tnCollectMgtWindow = CO_tn_frmCollectMgt.CustomerNotesMain
            End If

            ' The window reference used here comes from the block above, which the same
            ' Collections flag controls.
            If CO_tgpCollections = True And CO_EnabledElastic = True Then

                CO_tnCollMgt_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CollMgtOperations)
                CO_tn_frmCollectMgt.AddMenuHandler(CO_tnCollMgt_ExtHandler, "Go To", "About...")

                ' CustomerNumber.Change gets two handlers, this one and DisplayRecord below; both
                ' run on each change, in the order they were added.
                AddHandler CO_tnCollectMgtWindow.CustomerNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCollMgt_Change
                AddHandler CO_tnCollectMgtWindow.CustomerNumber.ValidateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCollMgt_Change
                AddHandler CO_tnCollectMgtWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCollMgt_OpenElastic
                AddHandler CO_tnCollectMgtWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseCollMgtExtensionWindow
                AddHandler CO_tnCollectMgtWindow.CustomerNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCollMgt_DisplayRecord
                AddHandler CO_tnCollectMgtWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCollMgt_Save

            End If
        Catch ex As Exception
            MessageBox.Show("Collections module, turn on error: " + ex.Message, "advTitaniumGP")
        End Try

    End Sub

    ''' <summary>
    ''' The lookup Select button is hooked whenever Fixed Assets is present. The paste menu handlers
    ''' are added only when copy-paste is also enabled, and they use the form references stored in
    ''' the first block.
    ''' </summary>
    Public Shared Sub CO_TurnOnFixedAssets()

        Try
            If CO_tgpFixedAssets = True Then
                CO_tn_frmAssetGeneral = Microsoft.Dexterity.Applications.FixedAssets.Forms.FaGeneralMaintenance
                CO_tnAssetGeneralWindow = CO_tn_frmAssetGeneral.FaGeneralMaintenance
                CO_tn_frmAssetBook = Microsoft.Dexterity.Applications.FixedAssets.Forms.FaBookMaintenance
                CO_tnAssetBookWindow = CO_tn_frmAssetBook.FaBookMaintenance
                CO_FixedAssetLookupForm = Microsoft.Dexterity.Applications.FixedAssets.Forms.FaGeneralLookup
                ' ClickBeforeOriginal runs the handler before the lookup's own Select logic.
                AddHandler CO_FixedAssetLookupForm.FaGeneralLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_FixedAssetSelectButton_ClickBeforeOriginal
            End If

            If CO_tgpFixedAssets = True And CO_EnabledCopyPaste = True Then
                CO_tnAssetGeneral_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_FixedAssetPaste)
                CO_tn_frmAssetGeneral.AddMenuHandler(CO_tnAssetGeneral_PasteHandler, "Edit", "Cut")

                CO_tnAssetBook_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_FixedAssetBookPaste)
                CO_tn_frmAssetBook.AddMenuHandler(CO_tnAssetBook_PasteHandler, "Edit", "Cut")
            End If
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show("Fixed assets module, turn on error: " + ex.Message, "advTitaniumGP")
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the other modules, even the form and window references are set only when both the
    ''' module and elastic flags hold, so these fields stay unset otherwise.
    ''' </summary>
    Public Shared Sub CO_TurnOnAnalyticalAccounting()

        Try
            If CO_tgpAnalyticalAccounting = True And CO_EnabledElastic = True Then
                CO_tn_frmAATrxDimCodeMnt = Microsoft.Dexterity.Applications.AnalyticalAccounting.Forms.AaTrxDimensionCodeMnt

                CO_tnAATrxDimCodeMntWindow = CO_tn_frmAATrxDimCodeMnt.Main

                CO_tnAATrxDimCodeMnt_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_AATrxDimCodeMntOperations)
                CO_tn_frmAATrxDimCodeMnt.AddMenuHandler(CO_tnAATrxDimCodeMnt_ExtHandler, "Go To", "About...")

                ' The dimension and the dimension code both trigger the same DisplayRecord
                ' handler, so changing either one refreshes the extension record.
                AddHandler CO_tnAATrxDimCodeMntWindow.AaTrxDim.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAATrxDimCodeWindow_DisplayRecord
                AddHandler CO_tnAATrxDimCodeMntWindow.AaTrxDimCode.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAATrxDimCodeWindow_DisplayRecord

                AddHandler CO_tnAATrxDimCodeMntWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAATrxDimCodeWindow_Save
                ' The three BeforeOriginal hooks on SaveRecord let the handlers run before the
                ' window's own save processing, in addition to the Change handler above.
                AddHandler CO_tnAATrxDimCodeMntWindow.SaveRecord.ValidateBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAATrxDimCodeWindow_Save_ValidateBeforeOriginal
                AddHandler CO_tnAATrxDimCodeMntWindow.SaveRecord.EnterBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAATrxDimCodeWindow_Save_EnterBeforeOriginal
                AddHandler CO_tnAATrxDimCodeMntWindow.SaveRecord.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAATrxDimCodeWindow_Save_ClickBeforeOriginal

                ' Closing and opening the window are hooked after the original processing, so the
                ' extension window follows the main window's state.
                AddHandler CO_tnAATrxDimCodeMntWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseAATrxDimCodeMntWindow
                AddHandler CO_tnAATrxDimCodeMntWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAATrxDim_OpenElastic

            End If

        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show("Analytical Accounting, turn on error: " + ex.Message, "advTitaniumGP")
        End Try


    End Sub


End Class
End Namespace
