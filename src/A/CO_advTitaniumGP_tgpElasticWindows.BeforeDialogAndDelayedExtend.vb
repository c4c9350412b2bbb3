' Before a modal dialog opens, these handlers check whether a companion Elastic form is extended
' and, if so, set its TopMost from a matching shared flag. CO_IsWindowExtended decides this: a
' form that exists and is visible counts as extended, and a missing form counts as not extended.
' CO_DelayExtendWindow stores a window title in shared state and enables a shared timer, so the
' extension runs later when the timer fires rather than inside the calling event. Every method
' sends errors to EH_CentralCode and then rethrows them.
Option Strict Off
Option Explicit On

Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
    Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "BeforeDialog: More Window Extensions"

        '============================================================================================================
        Public Shared Sub CO_tnSalesPerson_BeforeDialog(sender As Object, e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)

            ' The body inside the conditional block is compiled only when CompilerErrorCheck is 0;
            ' with any other value the handler keeps its error wrapper but does nothing.
            Try

#If CompilerErrorCheck = 0 Then

                ' A missing or hidden CO_fExtSalesPrs is left alone, so TopMost changes only on a
                ' form that is showing.
                If CO_IsWindowExtended(CO_fExtSalesPrs) Then

                    ' Whether the form stays above other windows while the dialog is open follows
                    ' the shared flag CO_TopMostSalesPrsElastic.
                    CO_fExtSalesPrs.TopMost = CO_TopMostSalesPrsElastic

                End If

#End If

            Catch Ex As Exception

                ' Logs with the dialog event arguments as context, then the bare Throw rethrows
                ' the same exception with its original stack trace.
                Call EH_CentralCode(Ex, sender, e)

                Throw

            End Try

        End Sub

        '============================================================================================================
        Public Shared Sub CO_tnSite_BeforeDialog(sender As Object, e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)

            Try

#If CompilerErrorCheck = 0 Then

                ' Same pattern as the Sales Person handler, for CO_fExtSite and
                ' CO_TopMostSiteElastic.
                If CO_IsWindowExtended(CO_fExtSite) Then

                    CO_fExtSite.TopMost = CO_TopMostSiteElastic

                End If

#End If

            Catch Ex As Exception

                Call EH_CentralCode(Ex, sender, e)

                Throw

            End Try

        End Sub

        '============================================================================================================
        Public Shared Sub CO_tnItemResourcePlanning_BeforeDialog(sender As Object, e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)

            Try

#If CompilerErrorCheck = 0 Then

                ' Same pattern, pairing CO_fExtItemRP with CO_TopMostIVRElastic.
                If CO_IsWindowExtended(CO_fExtItemRP) Then

                    CO_fExtItemRP.TopMost = CO_TopMostIVRElastic

                End If

#End If

            Catch Ex As Exception

                Call EH_CentralCode(Ex, sender, e)

                Throw

            End Try

        End Sub

        '============================================================================================================
        Public Shared Sub CO_tnTerritory_BeforeDialog(sender As Object, e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)

            Try

#If CompilerErrorCheck = 0 Then

                ' Same pattern, pairing CO_fExtTerritory with CO_TopMostTerritoryElastic.
                If CO_IsWindowExtended(CO_fExtTerritory) Then

                    CO_fExtTerritory.TopMost = CO_TopMostTerritoryElastic

                End If

#End If

            Catch Ex As Exception

                Call EH_CentralCode(Ex, sender, e)

                Throw

            End Try

        End Sub

        '============================================================================================================
        Public Shared Sub CO_tnVendor_BeforeDialog(sender As Object, e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)

            Try

#If CompilerErrorCheck = 0 Then

                ' Same pattern, pairing CO_fExtVendor with CO_TopMostVenDetailsElastic.
                If CO_IsWindowExtended(CO_fExtVendor) Then

                    CO_fExtVendor.TopMost = CO_TopMostVenDetailsElastic

                End If

#End If

            Catch Ex As Exception

                Call EH_CentralCode(Ex, sender, e)

                Throw

            End Try

        End Sub

        '============================================================================================================
        Public Shared Sub CO_tnVendAddr_BeforeDialog(sender As Object, e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)

            Try

#If CompilerErrorCheck = 0 Then

                ' Same pattern, pairing CO_fExtVendAddr with CO_TopMostVenAddressElastic.
                If CO_IsWindowExtended(CO_fExtVendAddr) Then

                    CO_fExtVendAddr.TopMost = CO_TopMostVenAddressElastic

                End If

#End If

            Catch Ex As Exception

                Call EH_CentralCode(Ex, sender, e)

                Throw

            End Try

        End Sub

#End Region

#Region "Delay Elastic Window Extension"

        '****************************************************************************************************************
        Public Shared Function CO_IsWindowExtended(ByRef e As CO_advTitaniumGP_frmElastic) As Boolean
            '============================================================================================================
            'Purpose = Function that returns a boolean value based on the Elastic Window extension
            'Input = Elastic Window Form
            'Output = Boolean value used before setting the TopMost Property of the Window Form.

            ' Example
            ' fm.TopMost = CO_IsWindowExtended(CO_fRMVoidChk)

            '============================================================================================================

            Try
                'Assume window is not extended
                CO_IsWindowExtended = CO_No

                'Allow for Elastic Window form not being present
                If IsNothing(e) = CO_No Then

                    'Window is extended if visible
                    If e.Visible Then CO_IsWindowExtended = CO_Yes

                End If

            Catch Ex As Exception

                ' The function's current value goes in as context; it is CO_No unless the
                ' visibility check already set CO_Yes.
                Call EH_CentralCode(Ex, e, CO_IsWindowExtended)

                Throw

            End Try

        End Function

        ''' <summary>
        ''' Each call overwrites CO_DelayedWindowTitle, so if two calls come before the timer fires,
        ''' only the later title remains for the timer to act on.
        ''' </summary>
        Public Shared Sub CO_DelayExtendWindow(e As String, ByRef g As CO_advTitaniumGP_frmElastic)
            '============================================================================================================
            'Purpose = Delay processing of Elastic Window Extended Window until the timer fires
            'Inputs = e as String - the title of the window to extend
            'Uses = CO_DelayedWindowTitle set then Public Timer CO_tmrDelayExtend.Enabled = CO_Yes
            '============================================================================================================
            Dim exInner As Exception = Nothing
            Try

                ' An exception raised in this block is held in exInner and rethrown, so the
                ' outer Catch also handles it.
                Try
                    '================================================================================
                    If CO_GPIsClosing Then
                        ' While the application is closing, no title is stored and no timer is
                        ' started.
                        Exit Sub

                    End If

                    CO_DelayedWindowTitle = e

                    ' For a title such as "Customer Maintenance" this logs "Window Extend Delayed:
                    ' Customer Maintenance" as an Issue in the Elastic category. Next, the timer
                    ' interval is set to CO_Yes, and the timer is enabled only if the closing flag
                    ' is still off at that moment.
                    Call CO_DebugWindow("Issue", "Window Extend Delayed: " & CO_DelayedWindowTitle, "Elastic")

                    '================================================================================
                    CO_tmrDelayExtend.Interval = CO_Yes
                    '=========================================================================================================
                    ' ** No elastic windows events fire during application close **
                    If CO_GPIsClosing = CO_No Then CO_tmrDelayExtend.Enabled = CO_Yes

                Catch exInner
                    ' Rethrowing here makes Ex in the outer Catch the same exception object that
                    ' exInner holds.
                    Throw
                End Try

            Catch Ex As Exception

                ' Passes the title, the form and the held inner exception to the central handler.
                Call EH_CentralCode(Ex, e, g, exInner)

                ' The exception still reaches the caller after logging, so a failed delay request
                ' is never silently ignored.
                Throw

            End Try

        End Sub

#End Region

    End Class

End Namespace
