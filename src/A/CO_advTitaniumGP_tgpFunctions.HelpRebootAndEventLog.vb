' Shared helper functions for the TitaniumGP add-in: they build a help string, ask a COM component
' whether a reboot is needed, look up a sales document number and a ribbon class ID with SQL, and
' append debug text to a log file. The SQL lookups run on the shared connection
' CO_advTitaniumGP_TitaniumGP.CO_sConn, which must already be open because neither lookup opens or
' closes it. The ribbon query also reads the system database name from that class, and logging
' depends on its debug flag.
Imports System.Data.SqlClient

Namespace A

Partial Public Class CO_advTitaniumGP_tgpFunctions


    Public Shared Function CO_GetHelpURL(ByVal App As String, ByVal Frm As String) As Object 'Added 8/1/2011
        Dim Rtn As Object = Nothing
        Dim HelpURL As String = Nothing
        Dim productCode As String = Nothing
        productCode = "124"
        HelpURL = "109536240120833216406217711431343381080291426390810592402090539138512384"
        ' The result joins the product code, App, "5", Frm, "5" and the fixed digit string in that
        ' order, so App "AB" and Frm "XY" give "124AB5XY5" followed by the digits.
        Rtn = productCode & App & "5" & Frm & "5" & HelpURL
        Return Rtn

    End Function


    Public Shared Function CO_IsRebootRequired() As Boolean  'Added 10/28/11
        Dim Rtn As Boolean
        Dim oRefreshRO As Object
        Dim ex As Exception

        Rtn = False
        Try
            ' CreateObject binds late to the COM class registered under this ProgID and throws if
            ' it is not registered, so the handler below returns False.
            oRefreshRO = CreateObject("DEXCO.RefreshRemote")
            If oRefreshRO Is Nothing Then
                Rtn = False
            Else
                If oRefreshRO.IsRebootRequired Then
                    Rtn = True
                End If
            End If
        Catch ex
        End Try
        Return Rtn
    End Function

    'CO.SOPMaster.Number.Keep
    Public Shared Function CO_GetSOPMasterNumber(ByVal VchNavFK As Integer, ByVal SOPType As String) As Integer
        Dim rtn As Integer
        Dim ReturnedSopNumber As Integer
        Dim cmd As SqlCommand
        Dim SOPMasterReader As SqlDataReader = Nothing
        Dim ex As Exception = Nothing
        Try
            cmd = New SqlCommand
            cmd.CommandType = CommandType.Text
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn

            ReturnedSopNumber = 0

            ' A row matches only when VchNavFK equals both VCHNAVPK and VCHNAVPRNTRCDNO and the
            ' parent table equals the trimmed SOPType; only the first matching row is used.
            cmd.CommandText = "SELECT SOPMaster.SOPNUMBE FROM SOP10106 SOPMaster " & _
                                "JOIN CO.dbo.VCHNAVHD VCHNAVHD ON VCHNAVHD.VCHNAVPK = SOPMaster.XMLPK " & _
                                "WHERE VCHNAVHD.VCHNAVPK = " & VchNavFK.ToString.Trim & _
                                " AND VCHNAVHD.VCHNAVPRNTTBL = @SOPType AND VCHNAVHD.VCHNAVPRNTRCDNO = " & VchNavFK.ToString & _
                                " AND VCHNAVHD.VCHNAVPRNTTBL = @SOPType"
            cmd.Parameters.AddWithValue("@SOPType", SOPType.Trim)

            SOPMasterReader = cmd.ExecuteReader()
            If SOPMasterReader.Read Then
                ' If SOPNUMBE is null or cannot be converted to an Integer, CInt throws and the
                ' caught error leaves the result at 0.
                ReturnedSopNumber = CInt(SOPMasterReader("SOPNUMBE"))
            End If
            SOPMasterReader.Close()
            If IsDBNull(ReturnedSopNumber) Then
                ReturnedSopNumber = 0
            End If

        Catch ex
        Finally
            If SOPMasterReader IsNot Nothing AndAlso Not SOPMasterReader.IsClosed Then
                SOPMasterReader.Close()
            End If
            ' The result is set in Finally, so the caller gets 0 when no row is found or any step
            ' fails.
            rtn = ReturnedSopNumber
        End Try
        Return rtn
    End Function

    'CO.Ribbon.FEF
    Public Shared Function CO_CheckHasRibbon() As Boolean
        Dim rtn As Boolean
        Dim SqlCmd As SqlClient.SqlCommand
        Dim SQLRdr As SqlDataReader
        Dim Qry As String
        Dim ex As Exception = Nothing
        Dim clr As Color = Nothing

        SqlCmd = New SqlCommand
        rtn = False

        'Get mCLSTBL.CRCLSID instead of GLOBVRBL.PasswordCUS to check for ribbon login
        Qry = "SELECT convert(uniqueidentifier, CO.dbo.MCCLSTBL.CRCLSID) FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.GLOBVRBL GLOBVRBL JOIN " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.mCLSTBL MCCLSTBL on MCCLSTBL.CLASSCMPNAM = GloBVRBL.CUSTCMPNYNAM JOIN " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.CUSTTMPL CUSTTMPL on CUSTTMPL.CUSTDLRNM = GloBVRBL.CUSTCMPNYNAM "
        Qry &= " WHERE @UserId = GloBVRBL.CUSTUSRNAME"
        SqlCmd.Parameters.AddWithValue("@UserId", Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.Trim)

        Try
            SqlCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            SqlCmd.CommandText = Qry
            SqlCmd.CommandType = CommandType.Text


            SQLRdr = SqlCmd.ExecuteReader
            If SQLRdr.Read Then
                ' DBNull.ToString returns an empty string, so a missing or null class ID counts as
                ' no ribbon.
                If (SQLRdr(0).ToString.Trim = "") = False Then
                    rtn = True
                End If
            End If

            SQLRdr.Close()

        Catch ex
            ' The error is shown to the user in a message box, and the function still returns
            ' False.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error determining ribbon:" & ex.Message, "Error Running Ribbon", MessageBoxButtons.OK, MessageBoxIcon.Error, "", clr)

        End Try

        Return rtn
    End Function

    Public Shared Function CO_WriteToEventLog(ByVal Entry As String, _
                            Optional ByVal strSource As String = "TitaniumGP", _
                            Optional ByVal evtType As EventLogEntryType = EventLogEntryType.Information, _
                            Optional ByVal errType As String = "Application") As Boolean

        Dim rtn As Boolean
        Dim filePath As String
        Dim tWriter As System.IO.StreamWriter = Nothing
        ' The entry is appended as one line only when debugging is on and the file already exists,
        ' because this code never creates the file.
        If CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled Then
            filePath = "C:\TitaniumGP.Log"

            If System.IO.File.Exists(filePath) Then
                tWriter = New System.IO.StreamWriter(filePath, True)
                tWriter.WriteLine(Entry)
                tWriter.Close()
            End If

        End If
        Return rtn
    End Function


End Class

End Namespace
