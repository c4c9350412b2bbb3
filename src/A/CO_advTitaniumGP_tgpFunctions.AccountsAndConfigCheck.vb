' Looks up general-ledger account data and configuration settings through the shared connection
' held in CO_advTitaniumGP_TitaniumGP.CO_sConn. Two functions convert between an account index and
' its formatted account number in ACTMASTX, and each returns a fixed fallback string when the
' input is blank, no row matches, or the query throws. CO_tgpCheckConfig builds query text for a
' key and window pair. It then either hands the lookup to
' CO_advTitaniumGP_frmControlDesk.CO_ReadConfig or runs the query itself, so callers must have the
' shared connection configured first.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge
Imports System.Math
Imports System.ServiceModel
Imports System.Web.Services
Imports System.Runtime.Serialization.Json
Imports System.Data.Services.Client

Imports Microsoft.Office.Interop

Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions

    ''' <summary>
    ''' Maps an account index to its formatted account number. The error marker text is returned
    ''' unchanged when the index is blank, no row matches, or any exception is swallowed below.
    ''' </summary>
    Public Shared Function CO_GetAccountNo(ByVal lIndexNo As String) As String

        Dim cResult As String
        Dim myCommand As SqlCommand
        Dim dtrGLAccountNum As SqlDataReader
        Dim sCmdText As String

        myCommand = New SqlCommand
        cResult = "(GetAccountNo Error):" 'OP136611

        ' A blank or all-space index skips the query and keeps the error marker.
        If lIndexNo.Trim = "" Then

        Else

            sCmdText = "SELECT GLPOSTG.GLPOSTG.ACTNUMST" _
            & " FROM GLPOSTG.GLPOSTG.ACTMASTX" _
            & " WHERE ACTINDX = @ACTINDX"

            Try
                myCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                myCommand.CommandText = sCmdText
                myCommand.CommandType = CommandType.Text
                myCommand.Parameters.AddWithValue("@ACTINDX", lIndexNo)

                ' Only the first matching row is read.
                dtrGLAccountNum = myCommand.ExecuteReader()
                Using dtrGLAccountNum
                    If dtrGLAccountNum.Read Then
                        cResult = dtrGLAccountNum("ACTNUMST")
                    End If
                End Using

            Catch ex As Exception
            End Try

        End If

        Return cResult

    End Function

    ''' <summary>
    ''' Reverse lookup from a formatted account number to its index, returned as text. It falls back
    ''' to CO_advConstants.CO_InvalidAccount on blank input, no match, or a swallowed exception.
    ''' </summary>
    Public Shared Function CO_GetAccountIndex(ByVal lAcctNum As String) As String

        Dim cResult As String
        Dim myCommand As SqlCommand
        Dim dtrGLAccountNum As SqlDataReader
        Dim sCmdText As String

        myCommand = New SqlCommand
        cResult = CO_advConstants.CO_InvalidAccount

        If lAcctNum.Trim = "" Then

        Else

            'SOP00132
            sCmdText = "SELECT A.ACTINDX " _
            & "FROM GLPOSTG.GLPOSTG.ACTMASTX A, GLPOSTG.GLPOSTG.GL40000 B " _
            & "WHERE A.ACTNUMST = @ACTNUMST " _
            & "GROUP BY A.ACTINDX"

            ' GROUP BY collapses the rows that the join with GL40000 repeats, leaving one row per
            ' matching index.
            Try
                myCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                myCommand.CommandText = sCmdText
                myCommand.CommandType = CommandType.Text
                ' The number is trimmed here, so trailing spaces from a padded field still match.
                myCommand.Parameters.AddWithValue("@ACTNUMST", lAcctNum.Trim)

                dtrGLAccountNum = myCommand.ExecuteReader()
                Using dtrGLAccountNum
                    If dtrGLAccountNum.Read Then
                        cResult = dtrGLAccountNum("ACTINDX").ToString
                    End If
                End Using

            Catch ex As Exception
            End Try

        End If
        Return cResult

    End Function

    ''' <summary>
    ''' Returns the stored setting for sKey in window sResult, optionally filtered by sText1. sText2
    ''' is the default when no row or a null value is found. The result is assigned in Finally, so
    ''' after an error the caller gets whatever cSelect held, which is "" if the failure came early.
    ''' </summary>
    Public Shared Function CO_tgpCheckConfig(ByRef sKey As String, ByRef sResult As String, Optional ByVal sText1 As String = "", Optional ByVal sText2 As String = "", Optional ByVal bSelect As Boolean = False, Optional ByVal ReturnOnNull As Boolean = False) As String

        Dim cResult As String = ""
        Dim cSelect As String = ""
        Dim cmd As SqlCommand
        Dim dtrGPSReader As SqlDataReader = Nothing

        ' When the add-in is disabled and ReturnOnNull is set, no query runs: "" with bSelect set,
        ' else CC0015.
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP And ReturnOnNull Then
            If bSelect Then
                Return ""
            Else
                Return CC0015
            End If
        End If

        Try

            ' Keys and windows are matched with a trailing tab, so a key cannot match a longer
            ' list entry that merely begins with the same text. This branch is taken only when the
            ' CO_TGPADVConfigDYN flag is also set. It reads the default-value table in the system
            ' database, and single quotes are doubled before being embedded in the SQL.
            If (CO_advTitaniumGP_TitaniumGP.CO_TGPadvSystemConfigCodes.Contains(sKey.ToUpper.Trim & vbTab) _
            Or CO_advTitaniumGP_TitaniumGP.CO_TGPadvSystemConfigWindows.Contains(sResult.ToUpper.Trim & vbTab)) _
            And CO_advTitaniumGP_TitaniumGP.CO_TGPADVConfigDYN Then
                'To get the [DefaultValue] from the Table
                cResult = CC0016 _
                        & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase _
                        & ".dbo." _
                        & CO_advConstants.CO_TGPtblDefaultValue _
                        & CC0007 _
                        & "[" _
                        & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase _
                        & "].dbo.SY01400"
                cResult = cResult _
                        & CC0017 _
                        & sKey.Replace(CC0019, "") _
                        & " WHERE " _
                        & "[" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "]" _
                        & ".dbo." _
                        & CO_advConstants.CO_TGPtblDefaultValue _
                        & ".[PRODID]" _
                        & " = '" & sKey.ToUpper.Replace("'", "''") & "'" _
                        & " AND [Window] = '" & RTrim(sResult).ToUpper.Replace("'", "''") & "'" _
                        & If(RTrim(sText1.ToUpper) = "", "", " AND [Text1] = '" & RTrim(sText1).ToUpper.Replace("'", "''") & "'") _
                        & CC0017
            Else
                ' Text starting with CC0018 is never executed as SQL. The StartsWith test below
                ' routes it to CO_ReadConfig instead.
                cResult = CC0018
                cResult = cResult _
                        & CC0017 _
                        & sKey.Replace(CC0019, "") _
                        & CC0024 _
                        & sKey.ToUpper.Trim.Replace("'", "''") _
                        & CC0025 _
                        & sResult.ToUpper.Trim.Replace("'", "''") _
                        & "'" _
                        & If(RTrim(sText1.ToUpper) = "", "", " AND [Text1] = '" & RTrim(sText1).ToUpper.Replace("'", "''") & "'") _
                        & CC0017
            End If

            'OP0000247:attachmentpath not filling in notepad
            If cResult.StartsWith(CC0018) Then
                ' The setting as CO_tgpSaveConfig stores it, read as the Control Desk reads it.
                cSelect = CO_advTitaniumGP_frmControlDesk.CO_ReadConfig(sKey.Trim, RTrim(sText1), sText2, sResult.Trim)
            Else
                cmd = New SqlCommand
                ' If the connection is still closed after the reopen attempt, CC0015 is returned
                ' without querying.
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(CO_Reopen)
                If CO_advTitaniumGP_TitaniumGP.CO_sConn.State = ConnectionState.Closed Then
                    cSelect = CC0015
                    Return cSelect
                End If
                cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = cResult
                cmd.CommandTimeout = CO_advConstants.CC0003

                dtrGPSReader = cmd.ExecuteReader()
                ' The return value of Read is ignored. HasRows alone decides whether a row exists,
                ' and column 0 is read only in that case.
                dtrGPSReader.Read()
                If dtrGPSReader.HasRows Then
                    If IsDBNull(dtrGPSReader(0)) Then
                        cSelect = sText2
                    Else
                        cSelect = dtrGPSReader(0).ToString
                        ' Values equal to these constants, ignoring case and surrounding spaces,
                        ' are replaced by the constant itself so callers can compare exactly.
                        If cSelect.ToString.Trim.ToUpper = CO_advConstants.CO_show_False Then
                            cSelect = CO_advConstants.CO_show_False
                        End If

                        If cSelect.ToString.Trim.ToUpper = CC0015 Then
                            cSelect = CC0015
                        End If
                    End If
                Else
                    cSelect = sText2
                End If

                dtrGPSReader.Close()
                cmd.Dispose()
                cmd = Nothing
            End If

        Catch sqlexp As SqlException
            ' Errors are reported in a message box rather than rethrown, so the caller still
            ' receives a string.
            MessageBox.Show(sqlexp.Message, "TitaniumGP.vb(CO_tgpCheckConfig)", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            Dim myResult As DialogResult = MessageBox.Show(ex.Message, "TitaniumGP.vb(CO_tgpCheckConfig)", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            CO_tgpCheckConfig = cSelect
            ' The reader is closed here too, so it is released even when an exception skips the
            ' close in the Try block.
            If dtrGPSReader IsNot Nothing Then dtrGPSReader.Close()
        End Try

    End Function

End Class
End Namespace
