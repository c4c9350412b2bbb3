' Finds and removes expired license records, and stores new encrypted license strings, through SQL
' Server commands against the database named by CO_TGPSystemDatabase. Both methods are Shared and
' use the class's shared connections (CO_sConn, and CO_sCon2 for deletes), the command timeout
' CO_iCommandTimeout and the current site name from Dynamics.Globals. CO_DeleteExpiredLicenses
' walks the stored licenses with a reader, loads each into a fresh license object, and deletes the
' rows whose date is before a cutoff. CO_SaveLicenseToDB stops early if the string is already
' stored; otherwise it runs two writes tagged with the site name, then saves configuration under
' "TitaniumGP"/"General".
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Drawing
Imports System.IO
Imports System.Linq
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Windows.Forms
Imports System.Text.RegularExpressions

Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    '5i71-waravi-cava

    '5i71-wewuvi-wuruw
    '5i71-weyegi-xehab
    '5i71-tubufa-rarog
    '5i71-caso3-came1
    '5i81
    '5i91
    '5i95
    '5i103
    '5i111
    '5i115
    '5i122
    '5i123

    '5i123
    'ADD-ON SETUP

    '5i123

#Region "INCOMING STORED PROCEDURE OBJECT CONSTANTS."

    '5i123

#End Region

#Region "SQLCONNECTION FOR ADO"

    '5i123
    '5i123

#End Region

#Region "for copy record button"

#End Region

#Region "TGPType"


#End Region


#Region "EXCEL DLL REGISTRATION"


#End Region

#Region "SYSTEM CONTEXT MENU DISPLAY"

#End Region

#Region "Commission by individual item class"

#End Region

#Region "Item Branding"

#End Region

#Region "BIN EXPIRY DATE"

#End Region

#Region "ADD TO POP RECEIPTS SCREEN"

#End Region

#Region "MFG INFORMATION TO WORK ORDER SCREEN COPY FUNCTION"

#End Region

#Region "READ DATA FILE PuTTY"

#End Region

#Region "READ DATA FILE"

#End Region

#Region "ITEM MONITORING avoids specific negative inventory items"

#End Region
#Region "ITEM MONITORING universal"

#End Region

#Region "ADD SITE ID TO TRX SCREENS"

#End Region

#Region "ADD REASON CODE TO TRX SCREENS"

#End Region

#Region "SERIAL NUMBER ASSIGNMENT FUNCTIONS"

#End Region

#Region "Item List Sort"


#End Region

#Region "Add an item to a kit"

#End Region

#Region "VENDOR ITEM MAINTENANCE"

#End Region

#Region "BUTTON PANEL MAINTENANCE"

#End Region

#Region "EXECUTE CODE LINE BY LINE"

#End Region

#Region "Copy data"

#End Region

#Region "Wild Card search"

#End Region

#Region "PRINT RECEIPT"

#End Region

#Region "GROUP LEVEL PERMISSIONS"



#End Region

#Region "Alternate Site ID functions"

#End Region

#Region "copy record button functions"

#End Region

#Region "EMAIL TO OR CC USER"

#End Region
#Region "EMAIL TO OR CC USER"

#End Region

#Region "EMAIL SHIP NOTICE"

#End Region

#Region "EMAIL CURRENCY TO USER"


#End Region

#Region "EMAIL BATCH FUNCTIONS"

#End Region


#Region "EMAIL TO COLLECTOR"

#End Region


#Region "EMAIL TO COLLECTOR PDF"

#End Region

    '5i123
    Shared Sub CO_DeleteExpiredLicenses(Optional ByVal e As Integer = 3)

        ' The parameter e sets how many days of grace the cutoff allows. The method never opens a
        ' connection, so CO_sConn and CO_sCon2 must already be open when it is called.
        Dim CO_Cmd As New SqlCommand
        Dim CO_Cmd2 As New SqlCommand
        Dim CO_License As New CO_TGPADVLicense

        Dim CO_sqlCommandText As String = ""
        Dim CO_ValueInDB As String = Dynamics.Globals.SiteName.Value.ToString.Trim
        Dim CO_Value As String = ""
        Dim CO_datareader As SqlDataReader

        Try

            ' The command built in the declaration is replaced here, so only this instance is
            ' configured and disposed.
            CO_Cmd = New System.Data.SqlClient.SqlCommand
            CO_Cmd.CommandType = CommandType.Text

            'this is meant to filter out anomalous data that is not 500 characters long.
            CO_sqlCommandText = "" & CO_TGPSystemDatabase.Trim & ""
            CO_sqlCommandText = CO_sqlCommandText & "" & CO_TGPSystemDatabase.Trim & ""
            CO_sqlCommandText = CO_sqlCommandText & "" & CO_TGPSystemDatabase.Trim & ""
            ' These conditions keep only rows whose CO_Field01 holds a non-empty value longer than
            ' 500 characters. Shorter or empty values are never loaded as licenses.
            CO_sqlCommandText += " WHERE CO_Field01 IS NOT NULL"
            CO_sqlCommandText += " AND CO_Field01 <> '' "
            CO_sqlCommandText = CO_sqlCommandText & "" & CO_TGPSystemDatabase & ""
            CO_sqlCommandText += " AND LEN(CO_Field01) > 500"

            CO_Cmd.CommandText = CO_sqlCommandText
            CO_Cmd.CommandTimeout = CO_iCommandTimeout
            CO_Cmd.Connection = CO_sConn
            ' The reader stays open on CO_sConn for the whole loop, so the deletes below cannot
            ' run on this connection.
            CO_datareader = CO_Cmd.ExecuteReader()

            Do While CO_datareader.Read()
                If CO_datareader("CO_Field01").ToString.Trim <> "" Then
                    ' A new license object is created for each row, so decoded values such as
                    ' CO_ExpiryDate from one row never carry over to the next.
                    CO_License = Nothing : CO_License = CO_CreateLicenseObject()
                    CO_License.CO_EncryptedLicense = CO_datareader("CO_Field01").ToString.Trim

                    If CO_License.CO_License.IndexOf("") > -1 Then
                        CO_Value = CO_License.CO_fnGetStringValueOfSubkey("", "")

                        ' If no date is found in the license text, the license's own CO_ExpiryDate
                        ' is used, but only when it is already before Today. Otherwise CO_Value
                        ' stays Nothing and the row is skipped.
                        If CO_Value Is Nothing Then
                            '//check for expiry date
                            If CO_License.CO_ExpiryDate < Today Then
                                CO_Value = CO_License.CO_ExpiryDate.ToShortDateString
                            End If
                        End If

                        If CO_Value IsNot Nothing Then
                            ' IsDate runs before CDate so that CDate never gets text it cannot
                            ' convert. The And evaluates both sides, which is fine here because
                            ' CO_Value is known to be non-Nothing.
                            If IsDate(CO_Value) And CO_Value.Trim <> "" Then

                                ' The cutoff is the server date plus (1 - e) days. With the
                                ' default e = 3 and a server date of the 10th, the cutoff is the
                                ' 8th: a license dated the 7th is deleted and one dated the 8th is
                                ' kept. With e = 1 the cutoff is the server date itself.
                                If CDate(CO_Value) < CO_ServerDate.AddDays(1 - e) Then 'its expired
                                    ' Only rows with a positive CO_TGP_License_ID are deleted, and
                                    ' the deletion is logged with the encrypted string before the
                                    ' DELETE runs.
                                    If CO_datareader("CO_TGP_License_ID") > 0 Then

                                        CO_advLogging("NOTE",
                                  "DELEXPIR",
                                  "Deleted license from User Screen Expired on " & CO_Value,
                                  CO_License.CO_EncryptedLicense)

                                        ' A new command is built for each deletion so its single
                                        ' @CO_TGP_License_ID parameter does not pile up across
                                        ' rows.
                                        CO_Cmd2 = Nothing : CO_Cmd2 = New System.Data.SqlClient.SqlCommand
                                        CO_Cmd2.CommandType = CommandType.Text
                                        CO_sqlCommandText = "DELETE FROM " & CO_TGPSystemDatabase & ".dbo.CO902266 WHERE CO_TGP_License_ID = @CO_TGP_License_ID"
                                        CO_Cmd2.CommandText = CO_sqlCommandText
                                        CO_Cmd2.Parameters.AddWithValue("@CO_TGP_License_ID", CO_datareader("CO_TGP_License_ID"))
                                        CO_Cmd2.CommandTimeout = CO_iCommandTimeout
                                        ' The delete runs on CO_sCon2 because an open
                                        ' SqlDataReader holds CO_sConn until it is closed.
                                        CO_Cmd2.Connection = CO_sCon2
                                        Dim myint_DELETE As Integer = CO_Cmd2.ExecuteNonQuery
                                    End If
                                End If

                            End If
                        End If
                    End If
                End If

            Loop
            ' These lines are reached only when the loop finishes. Any exception ends the sweep
            ' silently, and rows deleted before it stay deleted.
            CO_datareader.Close()
            CO_Cmd.Dispose()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Param2 through Param13 are optional and default to empty strings, so a caller can pass only
    ''' the encrypted license. The result comes from three commands run in order on CO_sConn: a
    ''' lookup, a first write and a second write.
    ''' </summary>
    Shared Function CO_SaveLicenseToDB(ByVal CO_EncryptedLicenseString As String,
Optional ByVal CO_Param2 As String = "",
Optional ByVal CO_Param3 As String = "",
Optional ByVal CO_Param4 As String = "",
Optional ByVal CO_Param5 As String = "",
Optional ByVal CO_Param6 As String = "",
Optional ByVal CO_Param7 As String = "",
Optional ByVal CO_Param8 As String = "",
Optional ByVal CO_Param9 As String = "",
Optional ByVal CO_Param10 As String = "",
Optional ByVal CO_Param11 As String = "",
Optional ByVal CO_Param12 As String = "",
Optional ByVal CO_Param13 As String = ""
) As Boolean


        Dim CO_Cmd As SqlCommand
        Dim CO_datareader As SqlDataReader
        Dim CO_sqlCommandText As String

        CO_Cmd = New System.Data.SqlClient.SqlCommand
        CO_sqlCommandText = ""
        Try

            ' This opens the shared connection that every command in this method uses.
            CO_sConnOpen(True)

            CO_Cmd.CommandType = CommandType.Text

            'this will not save the same License ID into the DB twice. CO_SaveLicenseToDB
            'is called from the licensing screen and from File Maintenance

            CO_sqlCommandText = "" & CO_TGPSystemDatabase & "" & CO_TGPSystemDatabase.Trim & ""
            CO_sqlCommandText = CO_sqlCommandText & "" & CO_TGPSystemDatabase & ""

            CO_Cmd.CommandText = CO_sqlCommandText
            ' The encrypted string is passed as a parameter, not joined into the SQL text.
            Dim CO_LicenseParamCheck As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field01", CO_EncryptedLicenseString)

            CO_Cmd.CommandTimeout = CO_iCommandTimeout
            CO_Cmd.Connection = CO_sConn
            CO_datareader = CO_Cmd.ExecuteReader()
            ' Any returned row means the string is already stored, so the method returns CO_isTrue
            ' without writing.
            If CO_datareader.Read = True Then
                '//This is already in the system
                CO_SaveLicenseToDB = CO_isTrue
                CO_datareader.Close()
                Exit Function
            End If
            ' The reader must be closed before CO_sConn can run the next command.
            CO_datareader.Close()
            ' A new command is used so the @CO_Field01 parameter added to the lookup is not
            ' carried into the write.
            CO_Cmd = Nothing : CO_Cmd = New System.Data.SqlClient.SqlCommand

            CO_sConnOpen(True)
            CO_Cmd.CommandType = CommandType.Text

            CO_sqlCommandText = "" & CO_TGPSystemDatabase & "" & CO_TGPSystemDatabase.Trim & ""
            CO_sqlCommandText = CO_sqlCommandText & "" & CO_TGPSystemDatabase & "" & CO_TGPSystemDatabase & ""

            CO_Cmd.CommandText = CO_sqlCommandText
            'Put licensekey in field
            Dim CO_LicenseParamSite As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field02", Dynamics.Globals.SiteName.Value.ToString.Trim)
            Dim CO_LicenseParamField As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field01", CO_EncryptedLicenseString)

            CO_Cmd.CommandTimeout = CO_iCommandTimeout
            CO_Cmd.Connection = CO_sConn
            Dim CO_ReturnValueInt As Integer = CO_Cmd.ExecuteNonQuery()

            ' The second write again gets a fresh command so no parameter names are duplicated.
            CO_Cmd = Nothing : CO_Cmd = New System.Data.SqlClient.SqlCommand

            CO_Cmd.CommandType = CommandType.Text
            CO_sqlCommandText = "" & CO_TGPSystemDatabase & "" & CO_TGPSystemDatabase.Trim & "" & CO_TGPSystemDatabase & "" & CO_TGPSystemDatabase.Trim & ""
            CO_sqlCommandText += ""
            CO_sqlCommandText = CO_sqlCommandText & "" & CO_TGPSystemDatabase & "" & CO_TGPSystemDatabase & ""
            CO_sqlCommandText = CO_sqlCommandText & "" & CO_TGPSystemDatabase & ""
            CO_sqlCommandText = CO_sqlCommandText & "DELETE FROM " & CO_TGPSystemDatabase & "" & CO_TGPSystemDatabase & ""
            CO_sqlCommandText += ""

            CO_Cmd.CommandText = CO_sqlCommandText
            'Put licensekey in field
            Dim CO_LicenseParamSite2 As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field02", Dynamics.Globals.SiteName.Value.ToString.Trim)
            CO_Cmd.Parameters.AddWithValue("@CO_Field01", CO_EncryptedLicenseString)
            CO_Cmd.Parameters.AddWithValue("@CO_Field0201", CO_Param2)
            CO_Cmd.Parameters.AddWithValue("@CO_Field03", CO_Param3)
            Dim CO_LicenseParamUserName As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field04", CO_Param4)
            Dim CO_LicenseParamFirstName As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field05", CO_Param5)
            CO_Cmd.Parameters.AddWithValue("@CO_Field06", CO_Param6)
            CO_Cmd.Parameters.AddWithValue("@CO_Field07", CO_Param7)
            Dim CO_LicenseParamExpiryDate As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field08", CO_Param8)
            Dim CO_LicenseParamVersion As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field09", CO_Param9)
            Dim CO_LicenseParamLICENSETYPE As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field10", CO_Param10)
            CO_Cmd.Parameters.AddWithValue("@CO_Field11", CO_Param11)
            Dim CO_LicenseParamCELLPHONE As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field12", CO_Param12)
            Dim CO_LicenseParam13 As SqlParameter = CO_Cmd.Parameters.AddWithValue("@CO_Field13", CO_Param13)

            CO_Cmd.CommandTimeout = CO_iCommandTimeout
            CO_Cmd.Connection = CO_sConn
            ' This is the last database step. If it throws, the configuration save below is
            ' skipped.
            Dim CO_ReturnValueInt2 As Integer = CO_Cmd.ExecuteNonQuery()


            Dim CO_sKey As String = "TitaniumGP"
            Dim CO_sSubKey As String = "General"
            ' Configuration is saved only after both writes succeed, because any exception jumps
            ' straight to the Catch.
            Dim CO_stringResults As String = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_sKey, CO_sSubKey, "", "", True)


        Catch ex As Exception
            ' Errors are reported through CO_advMessage in red, using the critical-error and
            ' show-error settings, and are not rethrown.
            Dim CO_MessageResult As Boolean = CO_advMessage("CO_SaveLicenseToDB SUB Error " & " " &
                          ex.Message,
                              "CreateSavedLicense",
                              CO_iCriticalError,
                              CO_iShowErrorYN,
                              "",
                              Drawing.Color.Red,
                              "CO"
                              )
        End Try
        ' CO_isTrue is returned on every path, including after an error, so the return value does
        ' not tell callers whether the save succeeded.
        Return CO_isTrue
    End Function

#Region ""


#End Region

#Region "CodeGenerator"

#End Region


#Region "CustomerIDtoVendorID"


#End Region


#Region "011UpgradeHistoricalPurchases"

#End Region

#Region "011addtocustomerscreen"

#End Region


#Region "011UpgradeHistoricalSales"


#End Region

#Region "011CommBySalesPerson"


#End Region

#Region "QBDEXPORTER 999999 ADD-ON AND INVOICE PURGE"

#Region "QBDEXPORT Screen Code"

#End Region

#Region "QBDEXPORT INVOICE PREP FUNCTION"

#End Region

#Region "QBDEXPORTER KICKOUT FUNCTION"

#End Region

#Region "QBDEXPRT TYPE 1 INVOICE BY RECEIPT NUMBER"

#End Region

#Region "QBDEXPRT TYPE 2 INVOICE BY BATCH NUMBER"


#End Region

#Region "QBDEXPORT INVOICE MOVE TO HISTORY"

#End Region

#End Region

End Class
End Namespace
