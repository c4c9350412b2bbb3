' Docks an elastic companion form beside a named host window and refreshes extension data for a
' captured record after a short delay. CO_ReconnectWindow looks up the host handle, reads its
' rectangle into the shared CO_r, widens the host, and shows the form owned by it.
' CO_DelayDisplayRecord stores the record name and arms the shared timer.
' CO_tmrDelayDisplayRecord_Tick then reads that stored name, redisplays or clears the sales entry
' extension, and keeps firing every minute until the host is closing.
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports Dynamics
Imports Microsoft.Dexterity.Bridge
Imports System.Security
Imports Microsoft.Win32.SafeHandles

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows


    ''' <summary>
    ''' Errors from the lookup and geometry calls are swallowed by the outer Try. Errors while
    ''' placing or showing the form are reported in a message box instead.
    ''' </summary>
    Public Shared Sub CO_ReconnectWindow(ByVal CO_iName As String, ByRef CO_iWindow As CO_advTitaniumGP_frmElastic)

        Dim CO_frmMsg As New CO_advTitaniumGP_frmElasticMsg
        Dim CO_winHWND As IntPtr
        Dim CO_iResult As Integer
        Dim CO_bSystemSizeGotten As Boolean
        Dim liHeight, liWidth As Integer
        Dim CO_help As System.Windows.Forms.NativeWindow
        Dim CO_superError1, CO_superError2 As Exception

        Try
            CO_winHWND = CO_advTitaniumGP_TitaniumGP.CO_GetWindowHandle(CO_iName)
            CO_bSystemSizeGotten = CO_advTitaniumGP_TitaniumGP.CO_GetWindowRect(CO_winHWND, CO_r)
            CO_iResult = CO_advTitaniumGP_TitaniumGP.CO_BringWindowToTop(CO_winHWND)
            If CO_bSystemSizeGotten Then

                liWidth = CO_r.CO_right - CO_r.CO_left
                liHeight = CO_r.CO_bottom - CO_r.CO_top
                ' Uses the rectangle read before the move. For example, with left 100, width 800
                ' and elastic width 250, the host becomes 1049 wide.
                Dim bResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_MoveWindow(CO_winHWND, _
                                                                             CO_r.CO_left, _
                                                                             CO_r.CO_top, _
                                                                             (CO_r.CO_Width() + CO_iWindow.CO_ElasticWidth) - 1, _
                                                                             CO_r.CO_Height(), _
                                                                             True)


                Try

                    ' Places the form 10 pixels inside the host's original right edge, so with
                    ' left 100 and width 800 it starts at 890. It sits 5 pixels below the host's
                    ' top and is one pixel shorter.
                    CO_iWindow.Left = CO_r.CO_left + CO_r.CO_Width - 10
                    CO_iWindow.Top = CO_r.CO_top + 5
                    CO_iWindow.Height = CO_r.CO_Height - 1
                    CO_iWindow.CO_InDockmode = True
                    CO_iWindow.CO_WindowOffset = CO_iWindow.CO_ElasticWidth

                    ' This shared flag is true only while the form is being shown. Both the
                    ' success path and the error path reset it to false.
                    CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = True


                    ' Show needs an owner object, so the raw handle is wrapped in a NativeWindow
                    ' just for this call.
                    CO_help = New System.Windows.Forms.NativeWindow


                    CO_help.AssignHandle(CO_winHWND)

                    CO_iWindow.Visible = True



                    CO_iWindow.Show(CO_help)

                    ' Detaches the wrapper once the form has been shown, so it does not keep the
                    ' host's handle assigned.
                    CO_help.ReleaseHandle()

                    CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = False

                Catch CO_superError1

                    CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = False
                    If CO_help IsNot Nothing Then CO_help.ReleaseHandle()

                    MessageBox.Show(CO_superError1.Message, clsTitanium.CO_GetResourceString(80997), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try

            End If

        Catch CO_superError2
        End Try

    End Sub
    ''' <summary>
    ''' The name is stored in shared state, so a later call overwrites an earlier one that has not
    ''' yet been handled. Nothing is done once the host is closing.
    ''' </summary>
    Public Shared Sub CO_DelayDisplayRecord(ByVal CO_iRecord As String, ByRef CO_iForm As CO_advTitaniumGP_frmElastic)

        Dim CO_superError As Exception
        Try
            If CO_advTitaniumGP_TitaniumGP.CO_GPIsClosing Then
                Exit Sub
            End If

            CO_advTitaniumGP_TitaniumGP.CO_DelayedDisplayRecord = CO_iRecord
            ' The first tick fires after half a second. The tick handler then raises the interval
            ' to one minute.
            CO_advTitaniumGP_TitaniumGP.CO_tmrDelayDisplayRecord.Interval = 500
            CO_advTitaniumGP_TitaniumGP.CO_tmrDelayDisplayRecord.Enabled = True

            CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("DelayDisplayRecord", "Capturado: " & CO_advTitaniumGP_TitaniumGP.CO_DelayedDisplayRecord, "inst")

        Catch CO_superError

        End Try

    End Sub


    Public Shared Sub CO_tmrDelayDisplayRecord_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

        If CO_advTitaniumGP_TitaniumGP.CO_GPIsClosing Then

            Exit Sub
        End If


        ' Leaves the timer running, so the same record is redisplayed every 60 seconds until the
        ' host closes.
        CO_advTitaniumGP_TitaniumGP.CO_tmrDelayDisplayRecord.Interval = 60000
        CO_advTitaniumGP_TitaniumGP.CO_tmrDelayDisplayRecord.Enabled = True
        ' Strips the delimiter in place, so the stored value is compared and kept without it on
        ' later ticks.
        CO_advTitaniumGP_TitaniumGP.CO_DelayedDisplayRecord = Replace(CO_advTitaniumGP_TitaniumGP.CO_DelayedDisplayRecord, CO_advTitaniumGP_TitaniumGP.CO_vDelimiter, "")
        Try

            Select Case CO_advTitaniumGP_TitaniumGP.CO_DelayedDisplayRecord
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry
                    ' Only a document with both a type and a number is shown. Otherwise the
                    ' extension form is cleared.
                    If CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString.Trim <> "" And _
                        CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString.Trim <> "" Then


                        ' Passes the current line's item number and sequence together with a
                        ' master number looked up from the numeric SOP type. A non-numeric type
                        ' makes CInt throw, and the empty Catch discards that error.
                        CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, _
                                         CO_advTitaniumGP_TitaniumGP.CO_DestinationCompany, _
                                         CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, _
                                         CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString, _
                                         CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.CustomerNumber.Value.ToString, _
                                         CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.ItemNumber.Value.ToString, _
                                         CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.LineItemSequence.Value.ToString, _
                                         CO_advTitaniumGP_tgpFunctions.CO_GetSOPMasterNumber(CInt(CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString), _
                                         CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString))

                    Else
                        CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry)
                    End If

            End Select

        Catch

        End Try

    End Sub


End Class
End Namespace
