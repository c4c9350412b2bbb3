' Handles open events for a group of windows: each handler records the form that owns the opened
' window, then decides whether to extend that window. Each handler casts the sender to a
' DexBridge.Window and stores its Parent, as a DictionaryForm, in a shared Sender field on
' CO_advTitaniumGP_TitaniumGP. A failed capture is logged, or silently ignored in the item and lot
' number inquiry handlers, so the config step still runs. The config step asks CO_tgpCheckConfig
' about the window name for the current user. When that returns CL_ConfigExtDefault and
' CO_IsWindowExtended reports CONFIG_DISABLE for the window's flag, the same name and flag go to
' CO_DelayExtendWindow.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports DexBridge = Microsoft.Dexterity.Bridge

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Stores the owning form in CO_TGPAccountMaintenance_Sender, then may request the delayed
    ''' extension for CO_sWNAccountMaintenance. Exceptions from the config step are not caught here
    ''' and reach the caller.
    ''' </summary>
    Public Shared Sub CO_tnActMaint_OpenElastic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As DexBridge.Window
        ' The outer Try only rethrows, so it changes nothing about which exceptions escape; the
        ' inner Try is what keeps a capture failure from stopping the config check.
        Try
            Try
                win = TryCast(sender, DexBridge.Window)

                ' If e is not an DexBridge.Window, TryCast gives Nothing and win.Parent throws. If Parent
                ' is not a DictionaryForm, CType throws. Either way the Sender field keeps its
                ' earlier value.
                CO_advTitaniumGP_TitaniumGP.CO_TGPAccountMaintenance_Sender = CType(win.Parent, DexBridge.DictionaryForm)

            Catch ex As Exception
                ' The exception message is logged under CL_DEXLOGTYPE and CL_TRACCTMNT with an
                ' empty third argument, and the exception is not rethrown, so execution continues
                ' to the config check.
                CO_advTitaniumGP_TitaniumGP.CO_advLogging(CL_DEXLOGTYPE, CL_TRMACCTMNT, "", ex.Message)
            End Try

            Dim sConfigKey As String = CL_ConfigGroupKey
            ' VB's And evaluates both operands, so CO_IsWindowExtended runs even when the config
            ' result differs from CL_ConfigExtDefault. The argument CONFIG_ENABLE = 1 is a
            ' Boolean: it is True only when CONFIG_ENABLE equals 1. For example, a result of
            ' CL_ConfigExtDefault with the flag at CONFIG_DISABLE requests the extension. Any
            ' other flag value skips it.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sConfigKey, CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance, Dynamics.Globals.UserId.Value.ToString(), "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint) = CONFIG_DISABLE Then
                ' Select Case 1 always matches Case 1, so the call runs whenever the If passes.
                ' Exit Select only leaves this block.
                Select Case 1
                    Case 1
                        CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint)
                        Exit Select
                End Select
            End If
        Catch
            ' A bare Throw rethrows the same exception object and keeps its original stack trace.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same capture-then-check path as the account maintenance handler, but calls
    ''' CO_DelayExtendWindow directly without the Select wrapper. The owning form goes to
    ''' CO_TGPTransactionEntry_Sender.
    ''' </summary>
    Public Shared Sub CO_tnJE_OpenElastic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As DexBridge.Window
        Try
            Try
                win = TryCast(sender, DexBridge.Window)

                CO_advTitaniumGP_TitaniumGP.CO_TGPTransactionEntry_Sender = CType(win.Parent, DexBridge.DictionaryForm)

            Catch ex As Exception
                ' Capture failures for this window are logged under CL_TRJOURNALENTRY, so the log
                ' code identifies which handler failed.
                CO_advTitaniumGP_TitaniumGP.CO_advLogging(CL_DEXLOGTYPE, CL_TRJOURNALENTRY, "", ex.Message)
            End Try

            Dim sConfigKey As String = CL_ConfigGroupKey
            ' The window name CO_sWNTransactionEntry and the flag CO_fExtJEntry must stay paired.
            ' The same two values are used in the check and in the extension call.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sConfigKey, CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry, Dynamics.Globals.UserId.Value.ToString(), "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry) = CONFIG_DISABLE Then
                CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry)
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The inquiry variant checks config for CO_sWNJEInquiry but tracks its extension with
    ''' CO_fExtJEntry_I, separate from the entry window's flag. Its owning form goes to
    ''' CO_TGPJournalEntry_I_Sender.
    ''' </summary>
    Public Shared Sub CO_tnJE_I_OpenElastic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As DexBridge.Window
        Try
            Try
                win = TryCast(sender, DexBridge.Window)

                CO_advTitaniumGP_TitaniumGP.CO_TGPJournalEntry_I_Sender = CType(win.Parent, DexBridge.DictionaryForm)

            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advLogging(CL_DEXLOGTYPE, CL_TRJOURNALENTRY_I, "", ex.Message)
            End Try

            Dim sConfigKey As String = CL_ConfigGroupKey
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sConfigKey, CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry, Dynamics.Globals.UserId.Value.ToString(), "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry_I) = CONFIG_DISABLE Then
                Select Case 1
                    Case 1
                        ' The name and flag passed here must match those in the condition above,
                        ' or one window's check would trigger another window's extension.
                        CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry_I)
                        Exit Select
                End Select
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same pattern for CO_sWNGLSegment with flag CO_fExtGLSegment. Capture failures are
    ''' logged under CL_TRGLSEGCHART.
    ''' </summary>
    Public Shared Sub CO_tnGLSegment_OpenElastic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As DexBridge.Window
        Try
            Try
                win = TryCast(sender, DexBridge.Window)

                CO_advTitaniumGP_TitaniumGP.CO_TGPGLSegment_Sender = CType(win.Parent, DexBridge.DictionaryForm)

            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advLogging(CL_DEXLOGTYPE, CL_TRGLSEGCHART, "", ex.Message)
            End Try

            Dim sConfigKey As String = CL_ConfigGroupKey
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sConfigKey, CO_advTitaniumGP_TitaniumGP.CO_sWNGLSegment, Dynamics.Globals.UserId.Value.ToString(), "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtGLSegment) = CONFIG_DISABLE Then
                Select Case 1
                    Case 1
                        CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNGLSegment, CO_advTitaniumGP_TitaniumGP.CO_fExtGLSegment)
                        Exit Select
                End Select
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same pattern for CO_sWNCustomerAddressMaintenance with flag CO_fExtCustAddr. The
    ''' form goes to CO_TGPCustomerAddressMaintenance_Sender.
    ''' </summary>
    Public Shared Sub CO_tnCustAddr_OpenElastic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As DexBridge.Window
        Try
            Try
                win = TryCast(sender, DexBridge.Window)

                CO_advTitaniumGP_TitaniumGP.CO_TGPCustomerAddressMaintenance_Sender = CType(win.Parent, DexBridge.DictionaryForm)

            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advLogging(CL_DEXLOGTYPE, CL_TRCUSTADDR, "", ex.Message)
            End Try

            Dim sConfigKey As String = CL_ConfigGroupKey
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sConfigKey, CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance, Dynamics.Globals.UserId.Value.ToString(), "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr) = CONFIG_DISABLE Then
                Select Case 1
                    Case 1
                        CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr)
                        Exit Select
                End Select
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same pattern for CO_sWNCustomerItemMaintenance with flag CO_fExtCustomerItem.
    ''' Failures are logged under CL_TRCUSTOMERITEM.
    ''' </summary>
    Public Shared Sub CO_tnCustomerItem_OpenElastic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As DexBridge.Window
        Try
            Try
                win = TryCast(sender, DexBridge.Window)

                CO_advTitaniumGP_TitaniumGP.CO_TGPCustomerItemMaintenance_Sender = CType(win.Parent, DexBridge.DictionaryForm)

            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advLogging(CL_DEXLOGTYPE, CL_TRCUSTOMERITEM, "", ex.Message)
            End Try

            Dim sConfigKey As String = CL_ConfigGroupKey
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sConfigKey, CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance, Dynamics.Globals.UserId.Value.ToString(), "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem) = CONFIG_DISABLE Then
                Select Case 1
                    Case 1
                        CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerItem)
                        Exit Select
                End Select
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one also wraps the config step in its own Try. An exception
    ''' from CO_tgpCheckConfig, CO_IsWindowExtended or CO_DelayExtendWindow is therefore logged
    ''' rather than passed to the caller.
    ''' </summary>
    Public Shared Sub CO_tnCustomer_OpenElastic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As DexBridge.Window
        Try
            Try
                win = TryCast(sender, DexBridge.Window)

                CO_advTitaniumGP_TitaniumGP.CO_TGPCustomerMaintenance_Sender = CType(win.Parent, DexBridge.DictionaryForm)

            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advLogging(CL_DEXLOGTYPE, CL_TRCUSTOMER, "", ex.Message)
            End Try

            ' Because this block catches everything, the outer Throw is reached only if a logging
            ' call itself throws.
            Try
                Dim sConfigKey As String = CL_ConfigGroupKey
                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sConfigKey, CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance, Dynamics.Globals.UserId.Value.ToString(), "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer) = CONFIG_DISABLE Then
                    Select Case 1
                        Case 1
                            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer)
                            Exit Select
                    End Select
                End If
            Catch ex As Exception
                ' Both failure points log under CL_TRCUSTOMER, so only the exception message tells
                ' a capture failure from a config failure.
                CO_advTitaniumGP_TitaniumGP.CO_advLogging(CL_DEXLOGTYPE, CL_TRCUSTOMER, "", ex.Message)
            End Try
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same pattern for CO_sWNCustomerInquiry with flag CO_fExtCustomerInquiry, without
    ''' the Select wrapper. The form goes to CO_TGPCustomerInquiry_Sender.
    ''' </summary>
    Public Shared Sub CO_tnCustomerInquiry_OpenElastic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As DexBridge.Window
        Try
            Try
                win = TryCast(sender, DexBridge.Window)

                CO_advTitaniumGP_TitaniumGP.CO_TGPCustomerInquiry_Sender = CType(win.Parent, DexBridge.DictionaryForm)

            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advLogging(CL_DEXLOGTYPE, CL_TRCUSTINQ, "", ex.Message)
            End Try

            Dim sConfigKey As String = CL_ConfigGroupKey
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sConfigKey, CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry, Dynamics.Globals.UserId.Value.ToString(), "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry) = CONFIG_DISABLE Then
                CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry)
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Item inquiry handler. Here a failed capture is caught with nothing logged, so
    ''' CO_TGPItemInquiry_Sender keeps whatever form it held before and nothing records the failure.
    ''' </summary>
    Public Shared Sub CO_tnItemInquiry_OpenElastic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As DexBridge.Window
        Try
            Try
                win = TryCast(sender, DexBridge.Window)
                CO_advTitaniumGP_TitaniumGP.CO_TGPItemInquiry_Sender = CType(win.Parent, DexBridge.DictionaryForm)

            Catch ex As Exception
            End Try

            Dim sConfigKey As String = CL_ConfigGroupKey
            ' Config failures here still propagate through the outer rethrow, unlike capture
            ' failures.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sConfigKey, CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry, Dynamics.Globals.UserId.Value.ToString(), "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry) = CONFIG_DISABLE Then
                Select Case 1
                    Case 1
                        CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry)
                        Exit Select
                End Select
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Lot number inquiry handler, which follows the item inquiry handler exactly. A failed capture
    ''' is silently skipped and CO_TGPLotNumberInquiry_Sender keeps its earlier value.
    ''' </summary>
    Public Shared Sub CO_tnLotNumberInquiry_OpenElastic(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim win As DexBridge.Window
        Try
            Try
                win = TryCast(sender, DexBridge.Window)
                CO_advTitaniumGP_TitaniumGP.CO_TGPLotNumberInquiry_Sender = CType(win.Parent, DexBridge.DictionaryForm)

            Catch ex As Exception
            End Try

            Dim sConfigKey As String = CL_ConfigGroupKey
            ' Extension is requested for CO_sWNLotNumberInquiry only while CO_fExtLotNumberInquiry
            ' reports CONFIG_DISABLE.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(sConfigKey, CO_advTitaniumGP_TitaniumGP.CO_sWNLotNumberInquiry, Dynamics.Globals.UserId.Value.ToString(), "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtLotNumberInquiry) = CONFIG_DISABLE Then
                Select Case 1
                    Case 1
                        CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNLotNumberInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtLotNumberInquiry)
                        Exit Select
                End Select
            End If
        Catch
            Throw
        End Try
    End Sub


End Class
End Namespace
