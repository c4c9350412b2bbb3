' Reads one value for an elastic window from the COCTL00100 control table and returns it as
' trimmed text. The selected columns come from CO_GetElasticWindowKeys, and the row is matched by
' the key list plus fixed routine, operation and sequence values. The query runs on the shared
' CO_sCon2 connection.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    Private Shared Function CO_GetKeysFromElasticWindow(ByVal CO_ElasticWindow As String, ByVal CO_sKeyList As String) As String
        Dim CO_sSQL As String
        Dim CO_WindowKeys As String
        Dim CO_Cmd As SqlClient.SqlCommand
        Dim CO_dtReader As SqlClient.SqlDataReader = Nothing
        Dim CO_NextReader As Boolean
        Dim CO_sReturn As String

        ' This text is placed straight into the select list, so it decides which columns are read.
        ' Only the first column is used below.
        CO_WindowKeys = CO_GetElasticWindowKeys(CO_ElasticWindow)

        CO_Cmd = New SqlClient.SqlCommand
        CO_sSQL = ""
        Try
            CO_sSQL = "select "
            CO_sSQL = CO_sSQL & CO_WindowKeys & " from "
            CO_sSQL = CO_sSQL & " COCTL00100 "
            CO_sSQL = CO_sSQL & " where "
            CO_sSQL = CO_sSQL & " COCTL00100.cocCtlRoutineName = 'COCXREF'"
            CO_sSQL = CO_sSQL & " and COCTL00100.cocCtlExeKey1 = @KeyList"
            CO_sSQL = CO_sSQL & " and COCTL00100.cocCtlOperation = 'Advtgp_GetWindowValue'"
            CO_sSQL = CO_sSQL & " and COCTL00100.cocCtlLinkSequence = '1'"
            CO_Cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon2
            CO_Cmd.CommandType = CommandType.Text
            CO_Cmd.CommandText = CO_sSQL
            ' A Nothing key list is sent as an empty string, so the parameter always has a value.
            CO_Cmd.Parameters.AddWithValue("@KeyList", If(CO_sKeyList, ""))
            CO_dtReader = CO_Cmd.ExecuteReader
            CO_NextReader = CO_dtReader.Read
            ' When no row matches, the result is an empty string rather than Nothing.
            If CO_NextReader Then
                CO_sReturn = Trim(CO_dtReader(0))
            Else
                CO_sReturn = ""
            End If
            CO_dtReader.Close()

        Catch ex As Exception
            If CO_advTitaniumGP_TitaniumGP.CO_LoggingEnabled Then
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("Co_GetKeysFromElasticWindow", "CO_GetKeysFromElasticWindow", CO_sSQL, "CO_Logging was started at " & CO_advTitaniumGP_TitaniumGP.CO_LogStartTime.ToString.Trim)
            End If
            ' Any failure also returns an empty string, so callers cannot tell an error from a
            ' missing row.
            CO_sReturn = ""
        Finally
            ' Closing here covers the exception path, where the reader may still be open.
            If CO_dtReader IsNot Nothing Then CO_dtReader.Close()
        End Try
        Return CO_sReturn
    End Function
End Class
End Namespace
