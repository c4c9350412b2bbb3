' Maps window names to the forms or scrolling windows held in shared fields of
' CO_advTitaniumGP_TitaniumGP, decides whether a user's license should be refused, and reads two
' settings from the SY22004 table. The form getters return Nothing for any name they do not match
' and swallow their own errors, so callers must test for Nothing. The two settings readers cache
' their result in shared fields of CO_advTitaniumGP_TitaniumGP and query the database only while
' that field is blank, using the connection that class holds, so that connection must be open
' before the first call. Each setting is forced into a small fixed set of strings, so callers need
' only compare against those.
Imports System
Imports System.ServiceModel
Imports System.Web.Services
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Microsoft.Dexterity.Bridge
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports System.Windows.Forms
Imports Microsoft.Office.Interop

Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions
    '''********************************************************************
    ''' <summary>
    ''' Get the current window for the purpose of populating collections
    ''' </summary>
    Public Shared Function CO_GetCurrentForm_Collections(ByVal CO_iWindowName As [String]) As DictionaryForm
        ' Only the collections maintenance window name is matched. When no sender has been
        ' captured and the management form is closed, the form is opened first, and then whatever
        ' the sender field holds is returned, which may still be Nothing. Any other name, or an
        ' error, yields Nothing.
        Dim CO_Return_Scroll As DictionaryForm = Nothing
        Dim CO_Ret_Val As DictionaryForm = Nothing

        Try
            CO_Return_Scroll = Nothing
            CO_Ret_Val = CO_Return_Scroll

            Try
                Select Case CO_iWindowName
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint
                        If CO_advTitaniumGP_TitaniumGP.CO_TGPCollectionsMaint_Sender Is Nothing Then
                            If CO_advTitaniumGP_TitaniumGP.CO_tn_frmCollectMgt.IsOpen = False Then
                                CO_advTitaniumGP_TitaniumGP.CO_tn_frmCollectMgt.Open()
                            End If
                        End If
                        CO_Return_Scroll = CO_advTitaniumGP_TitaniumGP.CO_TGPCollectionsMaint_Sender
                End Select

                CO_Ret_Val = CO_Return_Scroll
            Catch ex As Exception
                ' Err.Clear resets the VB Err object; the exception is dropped and the Nothing set
                ' before the Select is returned.
                Err.Clear()
            End Try

            Return CO_Ret_Val
        Catch
            Throw
        End Try
    End Function
    '''********************************************************************
    ''' <summary>
    ''' Get the current window for the purpose of populating Human Resources
    ''' </summary>
    Public Shared Function CO_GetCurrentForm_HumanResources(ByVal CO_iWindowName As [String]) As DictionaryForm
        ' Matches two HR window names to their captured sender forms. Unlike the collections
        ' getter it never opens a form, so a sender that has not been captured comes back as
        ' Nothing.
        Dim CO_Return_Scroll As DictionaryForm = Nothing
        Dim CO_Ret_Val As DictionaryForm = Nothing

        Try
            CO_Return_Scroll = Nothing
            CO_Ret_Val = CO_Return_Scroll

            Try
                Select Case CO_iWindowName
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant
                        CO_Return_Scroll = CO_advTitaniumGP_TitaniumGP.CO_TGPHRApplicant_Sender
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline
                        CO_Return_Scroll = CO_advTitaniumGP_TitaniumGP.CO_TGPHRDiscipline_Sender
                End Select

                CO_Ret_Val = CO_Return_Scroll
            Catch ex As Exception
                Err.Clear()
            End Try

            Return CO_Ret_Val
        Catch
            Throw
        End Try
    End Function
    '''********************************************************************
    ''' <summary>
    ''' Get the curernt line from a window for purpose of adding to collections
    ''' </summary>
    Public Shared Function CO_GetCurrentLine(ByVal CO_iWindowName As [String]) As ScrollingWindow
        ' Returns the scrolling window captured for sales transaction entry; any other window name
        ' gives Nothing.
        Dim CO_Return_Scroll As ScrollingWindow = Nothing
        Dim CO_Ret_Val As ScrollingWindow = Nothing

        Try
            CO_Return_Scroll = Nothing
            CO_Ret_Val = CO_Return_Scroll

            Try
                Select Case CO_iWindowName
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry
                        CO_Return_Scroll = CO_advTitaniumGP_TitaniumGP.CO_TGPSalesTransactionEntry_Scroll_Sender
                End Select

                CO_Ret_Val = CO_Return_Scroll
            Catch ex As Exception
                Err.Clear()
            End Try

            Return CO_Ret_Val
        Catch
            Throw
        End Try
    End Function
    '''********************************************************************
    Public Sub CO_Dex_Window_GetTitleByProduct(ByVal CO_sWinName As [String])
        Dim CO_nResLast As Object = Nothing
        Dim CO_sMsgRes As [String] = ""
        Dim CO_sActualWinTitle As [String] = Nothing
        Dim CO_iActualWinTitle As Integer = Nothing
        Dim CO_sTitleParam As [String] = Nothing

        Try
            Try
                ' CreateObject builds a COM object from its ProgID at run time, so the members
                ' used below are late bound and checked only when called. A missing registration
                ' or member lands in the Catch and is shown as a warning box rather than thrown.
                CO_nResLast = CreateObject("y2001TitaniumSys.DexConnect", "")
                CO_sTitleParam = ""

                CO_sActualWinTitle = "MenuSelect:Field Service"
                CO_nResLast.SetTextToForm = 1
                CO_iActualWinTitle = CO_nResLast.GetTextFromForm(CO_sActualWinTitle, CO_sTitleParam)

                CO_sMsgRes = CO_sMsgRes
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Warning")
            End Try
        Catch
            Throw
        End Try
    End Sub
    Public Shared Function CO_IsExpiredLicense(ByVal CO_iUser As CO_TGPADVLicense) As Boolean
        Dim CO_Return_Scroll As Boolean = Nothing
        Dim CO_sMsgRes As [String] = Nothing

        Try
            CO_sMsgRes = ""
            ' Starts at False and turns True either when a refusal message is set below or when
            ' the trial date has passed.
            CO_Return_Scroll = Not ((True))
            '----- Reject any other kind of licenses
            If CO_iUser.UserType <> 0 And CO_iUser.UserType <> 5 Then
                ' Any user type other than 0 or 5 gets a message, and the checks for types 1 and 3
                ' only replace that text. For example, type 1 ends with the second message and the
                ' function returns True, while type 5 passes this stage with no message.
                CO_sMsgRes = "Sorry, but your database does not support Dex.ini files"
            End If
            If CO_iUser.UserType = 1 Then '(Accountant license)
                CO_sMsgRes = "Sorry, but your type of user does not support â„¢TITANIUM"
            End If
            If CO_iUser.UserType = 3 Then '(Time& expense license)
                CO_sMsgRes = "Sorry, but your type of user does not support â„¢TITANIUM"
            End If
            If CO_iUser.IsAdmin() Then '(Administrator license)

            End If

            ' The site variable checks run only when IndexOf finds the marker text in the company
            ' name at an index above zero.
            If CO_iUser.Company.IndexOf("Fabrikam") > 0 Then
                If CO_iUser.GetSiteVariable("TGPLicInst", "Fabrikam") IsNot Nothing Then
                    If CO_iUser.GetSiteVariable("TGPLicInst", "Fabrikam").ToString.Trim <> "" Then
                        If CO_iUser.GetSiteVariable("TGPLicInst", "Fabrikam").ToString.ToUpper.Trim = "This" Then

                        End If
                    End If
                End If
                If CO_iUser.GetSiteVariable("TGPLicTrial", "Fabrikam") IsNot Nothing Then
                    If IsDate(CO_iUser.GetSiteVariable("TGPLicTrial", "Fabrikam")) = True Then
                        If CO_iUser.GetSiteVariable("TGPLicTrial", "Fabrikam").ToString.Trim <> "" Then
                            If IsDate(CO_iUser.GetSiteVariable("TGPLicTrial", "Fabrikam")) = True Then
                                ' A trial date strictly before today marks the license expired. A
                                ' date equal to today still passes, and a missing or non-date
                                ' value leaves the result unchanged.
                                If CDate(CO_iUser.GetSiteVariable("TGPLicTrial", "Fabrikam")) < Today Then
                                    CO_Return_Scroll = Not (Not (True))
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Any non-blank message from the user type checks forces True whatever the trial
            ' result; the message text itself is never returned.
            If CO_sMsgRes.Trim <> "" Then
                CO_Return_Scroll = Not (Not (True))
            End If

            Return CO_Return_Scroll
        Catch
            Throw
        End Try
    End Function
    Public Shared Function CO_TGPOldValue()
        Dim CO_sCon2 As System.Data.SqlClient.SqlCommand = Nothing
        Dim CO_dr2 As System.Data.SqlClient.SqlDataReader = Nothing
        Dim CO_sSQLQuery As String = Nothing
        Dim CO_Ret_Val As Object = Nothing
        Dim ex As System.Exception = Nothing

        Try
            CO_sCon2 = New System.Data.SqlClient.SqlCommand

            Try
                ' The shared field acts as a cache: once a call has set it to a non-blank value,
                ' later calls return it without touching the database. Exit Try still runs
                ' Finally, which reassigns the same value.
                If CO_advTitaniumGP_TitaniumGP.CO_TGPOldValueName.Trim <> "" Then
                    CO_Ret_Val = CO_advTitaniumGP_TitaniumGP.CO_TGPOldValueName
                    Exit Try
                End If

                CO_sSQLQuery = "select TGPOldNVA from dbo.SY22004 where CRM_Type = 'TGP' and DataType = '' and CRM_Key020 = '' and Custom_Flag_4 = 0 and CHGDATE = '07/07/1986' and Custom_Field_1 = 63680679927"
                ' The command borrows the connection held by CO_advTitaniumGP_TitaniumGP.
                ' ExecuteReader throws if that connection is not open, and the Catch turns this
                ' into a warning and the default None.
                CO_sCon2.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon2
                CO_sCon2.CommandText = CO_sSQLQuery
                CO_sCon2.CommandType = Data.CommandType.Text

                CO_dr2 = CO_sCon2.ExecuteReader
                ' Only the first row is read. If no row comes back, the field stays blank and the
                ' normalising step below sets it to None.
                If CO_dr2.Read Then
                    '----- There's a record in database so grab the first one
                    CO_advTitaniumGP_TitaniumGP.CO_TGPOldValueName = CO_dr2.Item("TGPOldNVA").ToString.Trim
                End If

                ' Normalises the value to No, None or TGP_Builder; for example, a stored Yes or a
                ' blank becomes None. Because the result is now non-blank, it stays cached for
                ' later calls.
                If CO_advTitaniumGP_TitaniumGP.CO_TGPOldValueName <> "No" And CO_advTitaniumGP_TitaniumGP.CO_TGPOldValueName <> "None" And CO_advTitaniumGP_TitaniumGP.CO_TGPOldValueName <> "TGP_Builder" Then
                    CO_advTitaniumGP_TitaniumGP.CO_TGPOldValueName = "None"
                End If

                ' The reader is closed here, or in Finally when an error occurs before this point.
                CO_dr2.Close()
            Catch ex
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("â„¢ TitaniumGP: " + ex.Message, "Warning", 0, 0, "", Nothing, "")
                ' The fallback None is also non-blank, so after an error later calls return None
                ' from the cache instead of retrying the query.
                CO_advTitaniumGP_TitaniumGP.CO_TGPOldValueName = "None"
            Finally
                If CO_dr2 IsNot Nothing AndAlso Not CO_dr2.IsClosed Then
                    CO_dr2.Close()
                End If
                ' Finally runs on every path, including the cached early exit and the error path,
                ' so the returned value always mirrors the shared field.
                CO_Ret_Val = CO_advTitaniumGP_TitaniumGP.CO_TGPOldValueName
            End Try

            Return CO_Ret_Val
        Catch
            Throw
        End Try
    End Function
    Public Shared Function CO_TGPOldTS()
        Dim CO_sCon2 As System.Data.SqlClient.SqlCommand = Nothing
        Dim CO_dr2 As System.Data.SqlClient.SqlDataReader = Nothing
        Dim CO_sSQLQuery As String = Nothing
        Dim CO_Ret_Val As Object = Nothing
        Dim ex As System.Exception = Nothing

        Try
            CO_sCon2 = New System.Data.SqlClient.SqlCommand

            Try
                If CO_advTitaniumGP_TitaniumGP.CO_TGPOldTSName.Trim <> "" Then
                    CO_Ret_Val = CO_advTitaniumGP_TitaniumGP.CO_TGPOldTSName
                    Exit Try
                End If

                ' Same lookup as CO_TGPOldValue, but it reads the row with Custom_Flag_4 = 1 and
                ' caches the result in its own shared field.
                CO_sSQLQuery = "select TGPOldNVA from dbo.SY22004 where CRM_Type = 'TGP' and DataType = '' and CRM_Key020 = '' and Custom_Flag_4 = 1 and CHGDATE = '07/07/1986' and Custom_Field_1 = 63680679927"
                CO_sCon2.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon2
                CO_sCon2.CommandText = CO_sSQLQuery
                CO_sCon2.CommandType = Data.CommandType.Text

                CO_dr2 = CO_sCon2.ExecuteReader
                If CO_dr2.Read Then
                    '----- There's a record in database so grab the first one
                    CO_advTitaniumGP_TitaniumGP.CO_TGPOldTSName = CO_dr2.Item("TGPOldNVA").ToString.Trim
                End If

                ' Only the exact strings Yes and No survive; a blank, a missing row or any other
                ' text becomes No.
                If CO_advTitaniumGP_TitaniumGP.CO_TGPOldTSName <> "No" And CO_advTitaniumGP_TitaniumGP.CO_TGPOldTSName <> "Yes" Then
                    '----- It is not yes, may be false
                    CO_advTitaniumGP_TitaniumGP.CO_TGPOldTSName = "No"
                End If

                CO_dr2.Close()
            Catch ex
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("â„¢ TitaniumGP: " + ex.Message, "Warning", 0, 0, "", Nothing, "")
                ' On an error the setting falls back to No, which is then cached, so later calls
                ' do not retry the query.
                CO_advTitaniumGP_TitaniumGP.CO_TGPOldTSName = "No"
            Finally
                If CO_dr2 IsNot Nothing AndAlso Not CO_dr2.IsClosed Then
                    CO_dr2.Close()
                End If
                CO_Ret_Val = CO_advTitaniumGP_TitaniumGP.CO_TGPOldTSName
            End Try

            Return CO_Ret_Val
        Catch
            Throw
        End Try
    End Function
    Private Shared Function CO_IsNotWhiteSpace(ByVal CO_cChar As Char) As Boolean
        Dim CO_Return As Boolean = Nothing

        Try
            ' Returns the negation of Char.IsWhiteSpace, so letters, digits and punctuation give
            ' True and spaces, tabs and line breaks give False.
            CO_Return = Char.IsWhiteSpace(CO_cChar) = False
            Return CO_Return
        Catch
            Throw
        End Try
    End Function

End Class
End Namespace
