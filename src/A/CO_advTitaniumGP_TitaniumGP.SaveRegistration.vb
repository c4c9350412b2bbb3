' Stores a product registration as configuration entries through
' CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig, one call per field. Most fields go to section
' TitaniumGP under CO_-prefixed entry names, while address 2, country and partner go to section
' Main. The calls run in a fixed sequence inside one Try block and end with a saved-date stamp, so
' a failure part way leaves the later entries unsaved. The function returns False whether or not
' the saves succeed.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Security.Permissions
Imports System.Math


Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

   ''' <summary>
   ''' Only the SMTP value is required. Any omitted field arrives as an empty string and is still
   ''' passed to CO_tgpSaveConfig, so every call hands over all sixteen entries, not just the fields
   ''' the caller supplied. No field is checked or trimmed before it is saved.
   ''' </summary>
   Public Shared Function CO_SaveRegistration(ByVal CO_SMTP As String, _
                            Optional ByVal CO_FIRSTNAME As String = "", _
                            Optional ByVal CO_LASTNAME As String = "", _
                            Optional ByVal CO_PHONE As String = "", _
                            Optional ByVal CO_ADDRESS1 As String = "", _
                            Optional ByVal CO_CITY As String = "", _
                            Optional ByVal CO_STATE As String = "", _
                            Optional ByVal CO_ZIP As String = "", _
                            Optional ByVal CO_COMPANY As String = "", _
                            Optional ByVal CO_SERIALNBR As String = "", _
                            Optional ByVal CO_CUSTOMERID As String = "", _
                            Optional ByVal CO_EMAILACTIVATED As String = "", _
                            Optional ByVal CO_ADDRESS2 As String = "", _
                            Optional ByVal CO_COUNTRY As String = "", _
                            Optional ByVal CO_PARTNER As String = "") As Boolean
      Dim CO_SQL As New SqlClient.SqlCommand
      Dim CO_SQLErrorMsg As String = ""
      ' The first exception thrown by any save jumps straight to the Catch, skipping every save
      ' after it, including the date stamp.
      Try
         Dim CO_TGPSECTION As String
         Dim CO_TGPSUBSECTION As String

         ' variables
         CO_TGPSECTION = "asm"
         ' With the section variable holding "asm" and the subsection holding "TitaniumGP", the
         ' first call saves the SMTP value as entry asm in section TitaniumGP, not under a CO_
         ' name like the other fields.
         CO_TGPSUBSECTION = "TitaniumGP"
         ' Each call passes the entry name first and its section second (TitaniumGP, or Main for the
         ' entries the registration window reads there). After this call the two variable names swap
         ' roles, but the argument order stays the same.
         CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSECTION, CO_TGPSUBSECTION, "", CO_SMTP)

         CO_TGPSUBSECTION = "CO_Company"
         CO_TGPSECTION = "TitaniumGP"
         CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_COMPANY)

         CO_TGPSUBSECTION = "CO_SERIALNBR"
         CO_TGPSECTION = "TitaniumGP"
         Dim CO_DUMMY6 As String = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_SERIALNBR)

         CO_TGPSUBSECTION = "CO_FIRSTNAME"
         CO_TGPSECTION = "TitaniumGP"
         Dim CO_DUMMY As String = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_FIRSTNAME)

         CO_TGPSUBSECTION = "CO_LASTNAME"
         CO_TGPSECTION = "TitaniumGP"
         Dim CO_DUMMY2 As String = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_LASTNAME)

         CO_TGPSUBSECTION = "CO_Phone"
         CO_TGPSECTION = "TitaniumGP"
         Dim CO_DUMMY3 As String = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_PHONE)

         CO_TGPSUBSECTION = "CO_ADDRESS1"
         CO_TGPSECTION = "TitaniumGP"
         CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_ADDRESS1)

         CO_TGPSUBSECTION = "CO_CITY"
         CO_TGPSECTION = "TitaniumGP"
         Dim CO_DUMMY4 As String = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_CITY)

         CO_TGPSUBSECTION = "CO_STATE"
         CO_TGPSECTION = "TitaniumGP"
         Dim CO_DUMMY5 As String = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_STATE)

         CO_TGPSUBSECTION = "CO_ZIP"
         CO_TGPSECTION = "TitaniumGP"
         Dim CO_DUMMY7 As String = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_ZIP)

         CO_TGPSUBSECTION = "CO_CUSTOMERID"
         CO_TGPSECTION = "TitaniumGP"
         CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_CUSTOMERID)

         CO_TGPSUBSECTION = "CO_EMAILACTIVATED"
         CO_TGPSECTION = "TitaniumGP"
         Dim CO_DUMMY8 As String = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", CO_EMAILACTIVATED)

         ' Read back by the registration window under the same keys.
         CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("address_2", "Main", "", CO_ADDRESS2)
         ' These three entries use lowercase names without the CO_ prefix in section Main, so code
         ' that reads them must look in Main rather than TitaniumGP.
         CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("country", "Main", "", CO_COUNTRY)
         CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("partner", "Main", "", CO_PARTNER)

         CO_TGPSUBSECTION = "CO_DATESAVED"
         CO_TGPSECTION = "TitaniumGP"
         ' The date stamp from Module1.CO_tgpToday is saved last, so it is written only when every
         ' earlier save has returned without throwing.
         CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(CO_TGPSUBSECTION, CO_TGPSECTION, "", Module1.CO_tgpToday)


      Catch ex As Exception
         ' The exception is discarded without being logged or rethrown, and control falls through
         ' to the same return as a successful run.
         Exit Try
      End Try
      ' (0 <> 0) evaluates to False, so callers get False on every path and cannot use the result
      ' to tell success from failure.
      Return (0 <> 0)
   End Function

End Class
End Namespace
