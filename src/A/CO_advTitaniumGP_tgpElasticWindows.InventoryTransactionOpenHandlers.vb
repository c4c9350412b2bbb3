' Event handlers that run when inventory transaction, inquiry, transfer and bin-to-bin windows
' open, each attached to one window. Most handlers first store the opening window's Parent in a
' shared field of CO_advTitaniumGP_TitaniumGP, ignoring any error while doing so. Every handler
' then calls CO_tgpCheckConfig with the "zTitaniumGP_Security" key, its window name, the current
' user id and two flags read from CO_advTitaniumGP_TitaniumGP. Only when that call returns
' CO_iGranted and CO_IsWindowExtended reports the window's extension object as not extended does
' it pass the same name and extension object to CO_DelayExtendWindow.
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' Handler for the inventory transaction lot window; sender is expected to be the opened
    ''' Window, and e is never read.
    ''' </summary>
    Public Shared Sub CO_tnInvTransactionLots_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)
        ' TryCast gives Nothing instead of throwing when sender is not a Window, so a wrong sender
        ' only fails when Parent is read below.
        Dim win As Window = TryCast(sender, Window)
        Try
            ' If win is Nothing, reading Parent throws and the empty Catch swallows it.
            ' CO_TGPInvTransactionLot_Sender then keeps its earlier value, and the security check
            ' below still runs.
            CO_advTitaniumGP_TitaniumGP.CO_TGPInvTransactionLot_Sender = win.Parent
        Catch ex As Exception
        End Try


        ' Every handler in this file passes this same key; only the window name and the extension
        ' object change from one handler to the next.
        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        ' Comparisons bind tighter than And, so this reads as (result = CO_iGranted) And
        ' (IsWindowExtended = False). The fourth argument is left to its optional default, and the
        ' two integer settings become booleans by testing for nonzero. And does not short-circuit,
        ' so CO_IsWindowExtended is called even when access is not granted.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransactionLot, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionLot) = False Then
            ' The extension object tested above is the one passed here, so CO_sWNInvTransactionLot
            ' and CO_fExtInvTransactionLot must be changed together to stay matched.
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransactionLot, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionLot)
        End If
    End Sub
    ''' <summary>
    ''' Serial counterpart of the lot handler. It stores the parent in
    ''' CO_TGPInvTransactionSerial_Sender and pairs CO_sWNInvTransactionSerial with
    ''' CO_fExtInvTransactionSerial.
    ''' </summary>
    Public Shared Sub CO_tnInvTransactionSerials_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)
        Dim win As Window = TryCast(sender, Window)
        Try
            ' A sender that is not a Window leaves CO_TGPInvTransactionSerial_Sender unchanged,
            ' because the exception is discarded.
            CO_advTitaniumGP_TitaniumGP.CO_TGPInvTransactionSerial_Sender = win.Parent
        Catch ex As Exception
        End Try

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        ' The grant test and the not-extended test must both hold; a window already extended is
        ' skipped even when access is granted.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransactionSerial, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionSerial) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransactionSerial, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransactionSerial)
        End If
    End Sub
    ''' <summary>
    ''' Item transaction inquiry handler. The window name CO_sWNItemTransInquiry is paired with the
    ''' extension object CO_fExtInvTransInq, whose name follows a different pattern but which is
    ''' used for this window.
    ''' </summary>
    Public Shared Sub CO_tnInvTranInq_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)
        Dim win As Window = TryCast(sender, Window)
        Try
            ' Stores the parent in CO_TGPItemTransactionInquiry_Sender; any failure here is
            ' ignored.
            CO_advTitaniumGP_TitaniumGP.CO_TGPItemTransactionInquiry_Sender = win.Parent
        Catch ex As Exception
        End Try

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransInquiry, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInq) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInq)
        End If
    End Sub
    ''' <summary>
    ''' Lot window reached from the transaction inquiry. It records
    ''' CO_TGPInvTransactionInquiryLot_Sender and checks CO_fExtInvTransInquiryLot.
    ''' </summary>
    Public Shared Sub CO_tnInvTransactionInqLots_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)
        Dim win As Window = TryCast(sender, Window)
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPInvTransactionInquiryLot_Sender = win.Parent
        Catch ex As Exception
        End Try

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransInquiryLot, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquiryLot) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransInquiryLot, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquiryLot)
        End If
    End Sub
    ''' <summary>
    ''' Serial counterpart of the inquiry lot handler. It uses
    ''' CO_TGPInvTransactionInquirySerial_Sender, CO_sWNInvTransInquirySerial and
    ''' CO_fExtInvTransInquirySerial.
    ''' </summary>
    Public Shared Sub CO_tnInvTransactionInqSerials_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)
        Dim win As Window = TryCast(sender, Window)
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPInvTransactionInquirySerial_Sender = win.Parent
        Catch ex As Exception
        End Try

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransInquirySerial, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquirySerial) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransInquirySerial, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransInquirySerial)
        End If
    End Sub

    ''' <summary>
    ''' Item transfer entry handler. Its name and extension pair is CO_sWNItemTransferEntry with
    ''' CO_fExtInvTransfer.
    ''' </summary>
    Public Shared Sub CO_tnInvXfer_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)
        Dim win As Window = TryCast(sender, Window)
        Try
            ' Stores the parent in CO_TGPItemTransferEntry_Sender; an exception leaves that field
            ' as it was.
            CO_advTitaniumGP_TitaniumGP.CO_TGPItemTransferEntry_Sender = win.Parent
        Catch ex As Exception
        End Try

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransfer)
        End If
    End Sub
    ''' <summary>
    ''' Lot window of the transfer entry. It records CO_TGPInvTransferLot_Sender and pairs
    ''' CO_sWNInvTransferLot with CO_fExtInvTransferLot.
    ''' </summary>
    Public Shared Sub CO_tnInvTransferLots_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)
        Dim win As Window = TryCast(sender, Window)
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPInvTransferLot_Sender = win.Parent
        Catch ex As Exception
        End Try

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferLot, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferLot) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferLot, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferLot)
        End If
    End Sub
    ''' <summary>
    ''' Serial window of the transfer entry. It records CO_TGPInvTransferSerial_Sender and pairs
    ''' CO_sWNInvTransferSerial with CO_fExtInvTransferSerial.
    ''' </summary>
    Public Shared Sub CO_tnInvTransferSerials_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)
        Dim win As Window = TryCast(sender, Window)
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPInvTransferSerial_Sender = win.Parent
        Catch ex As Exception
        End Try

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferSerial, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferSerial) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferSerial, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransferSerial)
        End If
    End Sub
    ''' <summary>
    ''' Bin-to-bin transfer handler. It stores the parent in CO_TGPIvBinToBinTransfer_Sender and
    ''' pairs CO_sWNIvBinToBinTransfer with CO_fExtIvBinToBin.
    ''' </summary>
    Public Shared Sub CO_IvBinToBin_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)
        Dim win As Window = TryCast(sender, Window)
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPIvBinToBinTransfer_Sender = win.Parent
        Catch ex As Exception
        End Try

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinTransfer, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBin) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinTransfer, CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBin)
        End If
    End Sub

    ''' <summary>
    ''' Unlike most handlers here, this one never reads sender and stores no parent window; it only
    ''' runs the security check and the extension step for CO_sWNIvBinToBinLot and
    ''' CO_fExtIvBinToBinLot.
    ''' </summary>
    Public Shared Sub CO_IvBinToBinLots_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        ' The result is still gated on CO_iGranted and on CO_fExtIvBinToBinLot not being extended
        ' yet, the same as in the handlers that record a parent.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinLot, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinLot) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinLot, CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinLot)
        End If
    End Sub
    ''' <summary>
    ''' Serial counterpart of the bin-to-bin lot handler. It also records no parent and pairs
    ''' CO_sWNIvBinToBinSerial with CO_fExtIvBinToBinSerial.
    ''' </summary>
    Public Shared Sub CO_IvBinToBinSerials_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinSerial, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinSerial) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinSerial, CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinSerial)
        End If
    End Sub
    ''' <summary>
    ''' Bin-to-bin inquiry handler. It returns to the full pattern: it stores the parent in
    ''' CO_TGPIvBinToBinInquiry_Sender, then checks CO_sWNIvBinToBinInquiry against
    ''' CO_fExtIvBinToBinInquiry.
    ''' </summary>
    Public Shared Sub CO_IvBinToBinInquiry_OpenElastic(ByVal sender As Object, ByVal e As EventArgs)
        Dim win As Window = TryCast(sender, Window)
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPIvBinToBinInquiry_Sender = win.Parent
        Catch ex As Exception
        End Try

        Dim I_CheckSecurity As String = "zTitaniumGP_Security"
        ' As in the other handlers, CO_DelayExtendWindow is reached only when the check returns
        ' exactly CO_iGranted; any other returned value skips the extension step without notice.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(I_CheckSecurity, CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinInquiry, Dynamics.Globals.UserId.Value.ToString, , _
         CO_advTitaniumGP_TitaniumGP.CO_iUseTitaniumSecurity <> 0, _
         CO_advTitaniumGP_TitaniumGP.CO_bUseFormSecurity <> 0) = CO_advTitaniumGP_TitaniumGP.CO_iGranted And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinInquiry) = False Then
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtIvBinToBinInquiry)
        End If
    End Sub

End Class
End Namespace
