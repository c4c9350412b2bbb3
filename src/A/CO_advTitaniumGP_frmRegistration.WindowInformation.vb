' Fills the registration window's contact, billing and licence display from stored settings, and
' lets the user download updated licences. The load routine opens the connection, then branches on
' whether the SQL objects exist. With them, it reads each field through CO_tgpCheckConfig, copies
' contact details into billing when billing is blank, shows a green flag and loads the licence
' table. Without them, it reads contact fields through CO_GetDUOSValue and shows a red flag. The
' download handler fetches licences, may refresh the free registration, and then reloads the
' licence table.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Applications
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.Office.Interop

Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
  Inherits DexUIForm

  ''' <summary>
  ''' The download runs first so that CO_GoodLicense reflects its outcome before the prompt. The
  ''' licence table reloads whether the user answers Yes or No, but any exception skips the reload.
  ''' </summary>
  Private Sub CO_btnGetUpdatedLicense_Click(ByVal CO_eventSender As Object, ByVal CO_eventArgs As System.EventArgs) Handles CO_btn_p_DownloadLicenses.Click
    Try
      CO_DownloadLicensesFromTitaniumGP()
      ' The prompt appears only when CO_GoodLicense is True right after the download call, so it
      ' depends on the state that call leaves behind.
      If CO_GoodLicense = True Then
        If (MessageBox.Show("Would you like to update your free Titanium GP registraion with these updated contact details?", "Notice", MessageBoxButtons.YesNo) = DialogResult.Yes) Then
          CO_DownloadAFreeLicense()
        End If
      End If
      CO_LoadLicensesTable()
    Catch ex As Exception
    End Try
  End Sub

  Private Sub CO_LoadWindowInformation()
    Try
      Dim CO_cmd As New SqlCommand

      Try

        Dim CO_bContinueProcess As Boolean

        CO_bContinueProcess = CO_DebugWindow("Customers", "CO_LoadWindowInformation")

        ' The connection is opened before the existence check and before the field reads that
        ' follow in either branch.
        CO_sConnOpen()

        ' When the SQL objects exist, fields come from CO_tgpCheckConfig (the contact details under
        ' the keys CO_SaveRegistration writes) and the licence table loads. Otherwise only contact fields come from CO_GetDUOSValue, billing fields keep
        ' their current text, and the licence table is not loaded.
        If CO_SQLObjectsExist() = True Then

          CO_bContinueProcess = CO_DebugWindow("Customers", "CO_LoadWindowInformation")

          ' The site name is stored in the shared CO_sSite after every occurrence of CO_Symbol is
          ' removed and surrounding spaces are trimmed.
          CO_sSite = Dynamics.Globals.SiteName.Value.ToString.Replace(CO_Symbol, "").Trim

          CO_lblSQLServerVersion.Text = CO_SQLServerVersion()

          ' The second argument picks the section to read from. Most contact fields use
          ' "TitaniumGP", while address 2, country and partner use "Main", and every billing field
          ' uses "Billing".
          CO_txtCompany.Text = CO_tgpCheckConfig("CO_Company", "TitaniumGP")

          CO_txtFirstName.Text = CO_tgpCheckConfig("CO_FIRSTNAME", "TitaniumGP")
          CO_txtLastName.Text = CO_tgpCheckConfig("CO_LASTNAME", "TitaniumGP")
          CO_txtAddress1.Text = CO_tgpCheckConfig("CO_ADDRESS1", "TitaniumGP")
          CO_txtAddress2.Text = CO_tgpCheckConfig("address_2", "Main")
          CO_txtCity.Text = CO_tgpCheckConfig("CO_CITY", "TitaniumGP")
          CO_txtState.Text = CO_tgpCheckConfig("CO_STATE", "TitaniumGP")
          CO_txtPostalCode.Text = CO_tgpCheckConfig("CO_ZIP", "TitaniumGP")
          CO_txtCountry.Text = CO_tgpCheckConfig("country", "Main")
          CO_txtPhone.Text = CO_tgpCheckConfig("CO_Phone", "TitaniumGP")
          CO_txtEmail.Text = CO_tgpCheckConfig("asm", "TitaniumGP")
          CO_txtGPPartner.Text = CO_tgpCheckConfig("partner", "Main")

          CO_txt_Bill_Company.Text = CO_tgpCheckConfig("bill_company", "Billing")
          CO_txt_Bill_FirstName.Text = CO_tgpCheckConfig("bill_fname", "Billing")
          CO_txt_Bill_LastName.Text = CO_tgpCheckConfig("bill_lname", "Billing")
          CO_txt_Bill_Address1.Text = CO_tgpCheckConfig("bill_address_1", "Billing")
          CO_txt_Bill_City.Text = CO_tgpCheckConfig("bill_city", "Billing")
          CO_txt_Bill_State.Text = CO_tgpCheckConfig("bill_state", "Billing")
          CO_txt_Bill_Postal.Text = CO_tgpCheckConfig("bill_postal_code", "Billing")
          CO_txt_Bill_Country.Text = CO_tgpCheckConfig("bill_Country", "Billing")
          CO_txt_Bill_Phone.Text = CO_tgpCheckConfig("bill_phone", "Billing")
          CO_txt_Bill_Email.Text = CO_tgpCheckConfig("bill_email", "Billing")

          ' Billing counts as blank only when first name, last name, city, state and postal code
          ' all trim to empty; company, address, country, phone and email are not checked. For
          ' example, a stored bill_city alone keeps all billing fields as read. Address 2 has no
          ' billing counterpart, so it is not copied.
          If CO_txt_Bill_FirstName.Text.Trim = "" And CO_txt_Bill_LastName.Text.Trim = "" And CO_txt_Bill_City.Text.Trim = "" And CO_txt_Bill_State.Text.Trim = "" And CO_txt_Bill_Postal.Text.Trim = "" Then
            CO_txt_Bill_Company.Text = CO_txtCompany.Text
            CO_txt_Bill_FirstName.Text = CO_txtFirstName.Text
            CO_txt_Bill_LastName.Text = CO_txtLastName.Text
            CO_txt_Bill_Address1.Text = CO_txtAddress1.Text
            CO_txt_Bill_City.Text = CO_txtCity.Text
            CO_txt_Bill_State.Text = CO_txtState.Text
            CO_txt_Bill_Postal.Text = CO_txtPostalCode.Text
            CO_txt_Bill_Country.Text = CO_txtCountry.Text
            CO_txt_Bill_Phone.Text = CO_txtPhone.Text
            CO_txt_Bill_Email.Text = CO_txtEmail.Text
          End If

          CO_picSQLObjects.Image = My.Resources.tab_flag_green
          ' The licence table is loaded only in this branch, after the fields and flag are set.
          CO_LoadLicensesTable()

        Else

          ' Every lookup here passes "CO" and "Main", and only the third argument, the field key,
          ' varies.
          CO_txtCompany.Text = CO_GetDUOSValue("CO", "Main", "company")

          CO_txtFirstName.Text = CO_GetDUOSValue("CO", "Main", "contact_fname")
          CO_txtLastName.Text = CO_GetDUOSValue("CO", "Main", "contact_lname")
          CO_txtAddress1.Text = CO_GetDUOSValue("CO", "Main", "address_1")
          CO_txtAddress2.Text = CO_GetDUOSValue("CO", "Main", "address_2")
          CO_txtCity.Text = CO_GetDUOSValue("CO", "Main", "city")
          CO_txtState.Text = CO_GetDUOSValue("CO", "Main", "state")
          CO_txtPostalCode.Text = CO_GetDUOSValue("CO", "Main", "postal_code")
          CO_txtCountry.Text = CO_GetDUOSValue("CO", "Main", "country")
          CO_txtPhone.Text = CO_GetDUOSValue("CO", "Main", "phone")
          CO_txtEmail.Text = CO_GetDUOSValue("CO", "Main", "email")
          CO_txtGPPartner.Text = CO_GetDUOSValue("CO", "Main", "partner")

          CO_picSQLObjects.Image = My.Resources.tab_flag_red

        End If

      Catch ex As Exception
        ' Any failure during the reads is shown to the user with the exception text appended.
        ' Fields filled before the failure keep their new values.
        CO_advMessage("The Date window does not appear to be installed properly. Please contact Northwind Addons support for further instructions at 1-800-555-0100" & vbCrLf & "Error message...: " & ex.Message.ToString, "System Error", vbExclamation, 755, "", Color.Red, "Arial")
      End Try

    Catch ex As Exception

    End Try

  End Sub

  Private Sub CO_SaveWindowInformation()
    Try

    Catch ex As Exception

    End Try
  End Sub

End Class
End Namespace
