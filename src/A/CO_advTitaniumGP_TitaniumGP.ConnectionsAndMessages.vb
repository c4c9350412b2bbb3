' Opens three SQL connections to the current company's database through GPConnection, and shows
' modal message, template and input dialogs. CO_sConnOpen keeps CO_sConn, CO_sCon1 and CO_sCon2 on
' the intercompany ID from Dexterity globals, rebuilding all three together when any of them is
' closed or points at another database. The dialog helpers reuse shared form instances, create
' them again when they are null or disposed, and do nothing visible when CO_InWebClient is True.
' Errors are either swallowed or shown in a message box, depending on flags.
Imports GPConnNet
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports System.Data.Services.Client

Imports Microsoft.Dexterity
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.CompanyDictionary
Imports Microsoft.Dexterity.Applications.CheckBookDictionary
Imports Microsoft.Dexterity.Applications.LoaderMgr
Imports Microsoft.Dexterity.Applications.SmartListDictionary
Imports Microsoft.Dexterity.Bridge.SqlExtension

Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
  Implements IDexterityAddIn

  ' declare global public variables


	Public Shared Sub CO_sConnOpen(Optional ByVal e As Boolean = False)
    Dim CO_CurrentCompany As String 
    Dim CO_GPConnection As GPConnection
    Dim CO_Result As Integer
    Dim CO_ErrorMessage As String 
    Dim CO_E1 As SqlException
    Dim CO_E2 As Exception
    Try
      CO_CurrentCompany = Globals.IntercompanyId.Value.Trim

      ' Each connection is created empty first, so the Database and State checks below can run
      ' without null checks.
      If CO_sConn Is Nothing Then
        CO_sConn = New SqlConnection
      End If
      If CO_sCon1 Is Nothing Then
        CO_sCon1 = New SqlConnection
      End If
      If CO_sCon2 Is Nothing Then
        CO_sCon2 = New SqlConnection
      End If

      ' If any one connection points at a database other than the current company, all three are
      ' closed, so a company switch forces a full reconnect.
      If CO_sConn.Database.Trim <> CO_CurrentCompany Or CO_sCon1.Database.Trim <> CO_CurrentCompany Or CO_sCon2.Database.Trim <> CO_CurrentCompany Then
        If CO_sConn.State = ConnectionState.Open Then CO_sConn.Close()
        If CO_sCon1.State = ConnectionState.Open Then CO_sCon1.Close()
        If CO_sCon2.State = ConnectionState.Open Then CO_sCon2.Close()
      End If

      ' Returns early only when all three connections are open. If one is closed, all three are
      ' disposed and rebuilt below.
      If CO_sConn.State = ConnectionState.Open And CO_sCon1.State = ConnectionState.Open And CO_sCon2.State = ConnectionState.Open Then
        Exit Sub
      End If

      ' When the trimmed intercompany ID is empty, no connection is attempted and the closed
      ' connections are left as they are.
      If CO_CurrentCompany = "" Then Exit Sub

      ' Startup runs before the GPConnection instance is created and initialised. Its return value
      ' is overwritten by Init and is never checked.
      CO_Result = GPConnection.Startup
      CO_GPConnection = New GPConnection()

      CO_Result = CO_GPConnection.Init("DYNAMICS", "advAPI")

      ' The old connections are disposed and replaced rather than reopened, so each one starts
      ' from a fresh connection string.
      CO_sConn.Dispose()
      CO_sConn = New SqlConnection
      CO_sCon1.Dispose()
      CO_sCon1 = New SqlConnection
      CO_sCon2.Dispose()
      CO_sCon2 = New SqlConnection

      ' The application name on each connection is the company ID. Connect then adds the server,
      ' user ID and password taken from the Dexterity globals.
      CO_sConn.ConnectionString = "application name=" & CO_CurrentCompany & ";"
      CO_sCon1.ConnectionString = "application name=" & CO_CurrentCompany & ";"
      CO_sCon2.ConnectionString = "application name=" & CO_CurrentCompany & ";"


      CO_GPConnection.Connect(CO_sConn, Globals.SqlDataSourceName.Value, Globals.UserId.Value, Globals.SqlPassword.Value)
      CO_GPConnection.Connect(CO_sCon1, Globals.SqlDataSourceName.Value, Globals.UserId.Value, Globals.SqlPassword.Value)
      CO_GPConnection.Connect(CO_sCon2, Globals.SqlDataSourceName.Value, Globals.UserId.Value, Globals.SqlPassword.Value)

      ' In debug mode a box is shown after every connect attempt. The text is built from the
      ' ReturnCode flags, and when neither the validation flag nor the FIPS flag is set, the flag
      ' names themselves are shown.
      If CO_DebugEnabled Then
        CO_ErrorMessage = ""
        If (CO_GPConnection.ReturnCode And GPConnection.ReturnCodeFlags.INIT_VALIDATION_ERROR) Then
          CO_ErrorMessage = "Check Microsoft.Dexterity.Bridge.dll, gpshlnk.dll and advAPI.dll.  Use the following method to satisfy security:" & Chr(10) & "sn.exe -vr gpshlnk.dll" & Chr(10) & Chr(10)
        End If
        If (CO_GPConnection.ReturnCode And GPConnection.ReturnCodeFlags.NOT_FIPS_COMPLIANT) Then
          CO_ErrorMessage = CO_ErrorMessage & "FIPS Compliance Error"
        End If
        If CO_ErrorMessage = "" Then
          CO_ErrorMessage = "Connect Failed with error: " & CType(CO_GPConnection.ReturnCode, GPConnection.ReturnCodeFlags).ToString
        End If
        MessageBox.Show("Error connecting to database." & Chr(10) & CO_ErrorMessage & Chr(10) & Chr(10) & "Refer to the MS Dynamics Dexterity 5.5 Programmers guide, App C.", "GP Connectivity", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
      If (CO_GPConnection.ReturnCode And GPConnection.ReturnCodeFlags.OK) = GPConnection.ReturnCodeFlags.OK Then
        CO_Result = CO_Result
      Else
        CO_Result = CO_Result
      End If


    Catch CO_E1
      ' SQL and other exceptions are silent unless the caller passes e as True or debug is
      ' enabled.
      If e = True Or CO_DebugEnabled = True Then
        Dim CO_MsgBox1 As DialogResult = MessageBox.Show("CO_sConnOpen - GP Connection Information.  Error message: " & CO_E1.Message, "GP Connectivity", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    Catch CO_E2
      If e = True Or CO_DebugEnabled = True Then
        Dim CO_MsgBox1 As DialogResult = MessageBox.Show("CO_sConnOpen - GP Connection Information.  Error message: " & CO_E2.Message, "GP Connectivity", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    End Try


  End Sub


  ''' <summary>
  ''' Shows the shared message form modally with the given text, header, image and status colour.
  ''' The result is CO_InTestMode, which stays False in every path, and any exception is swallowed.
  ''' </summary>
  Public Shared Function CO_advMessage(ByVal CO_Message As String, Optional ByVal CO_Header As String = "", Optional ByVal CO_mMessageButtonType As Integer = 0, Optional ByVal CO_mPassword As Integer = 0, Optional ByVal CO_ImgMessage As String = "", Optional ByVal e As Color = Nothing, Optional ByVal CO_MessageType As String = "Normal") As Boolean

    Dim CO_InTestMode As Boolean = False

    Try

      If CO_InWebClient = True Then

      Else

        ' The shared form is created again when it is missing or disposed, because ShowDialog
        ' cannot run on a disposed form.
        If CO_advMessageFrm Is Nothing Then CO_advMessageFrm = New CO_advTitaniumGP_frmMessage
        If CO_advMessageFrm.IsDisposed = True Then CO_advMessageFrm = New CO_advTitaniumGP_frmMessage

        ' A Color argument left at its default compares equal to Nothing and gives a transparent
        ' status colour.
        If e = Nothing Then
          CO_advMessageFrm.CO_StatusColor = Color.Transparent
        Else
          CO_advMessageFrm.CO_StatusColor = e
        End If
        If CO_MessageType <> "Normal" Then CO_advMessageFrm.Height = 88
        ' Any type other than the exact, case-sensitive "Normal" gives an 800 by 225 form. Because
        ' the form is reused, a later "Normal" call keeps whatever size an earlier call left.
        If CO_MessageType <> "Normal" Then
          CO_advMessageFrm.Height = 225
          CO_advMessageFrm.Width = 800
        End If

        CO_advMessageFrm.CO_mImgMessage = CO_ImgMessage
        CO_advMessageFrm.CO_Message = CO_Message
        CO_advMessageFrm.CO_Header = CO_Header
        Dim CO_MsgBox2 As DialogResult = CO_advMessageFrm.ShowDialog

      End If

    Catch er As Exception
    End Try

    Return CO_InTestMode

  End Function

#Disable Warning IDE0051 ' Remove unused private members
  ''' <summary>
  ''' Shows the shared template form modally and returns its CO_TemplateAnswer after it closes. A
  ''' button type of 5 opens it for entry and any other value opens it for viewing. The result is 0
  ''' in the web client.
  ''' </summary>
  Private Shared Function CO_advTemplate(ByVal CO_Message As String, ByVal CO_Header As String, Optional ByVal CO_mMessageButtonType As Integer = 0, Optional ByVal CO_mPassword As Integer = 0, Optional ByVal CO_Template As Integer = 0) As Integer
#Enable Warning IDE0051 ' Remove unused private members

    Dim CO_advMessage As Integer = 0

    If CO_InWebClient = True Then


    Else

      If CO_advTemplateFrm Is Nothing Then CO_advTemplateFrm = New CO_advTitaniumGP_frmTemplate
      If CO_advTemplateFrm.IsDisposed = True Then CO_advTemplateFrm = New CO_advTitaniumGP_frmTemplate
      If CO_mMessageButtonType = 5 Then
        CO_advTemplateFrm.CO_bUpdate = True ' Entering data
      Else
        CO_advTemplateFrm.CO_bUpdate = False ' Viewing data
      End If


      Dim CO_MsgBox1 As DialogResult = CO_advTemplateFrm.ShowDialog
      CO_advMessage = CO_advTemplateFrm.CO_TemplateAnswer

    End If

    Return CO_advMessage


  End Function

  ''' <summary>
  ''' Shows a freshly built input form modally and returns the DialogResult it closes with as an
  ''' Integer. The result stays 0 in the web client or when an exception occurs before the dialog
  ''' returns.
  ''' </summary>
  Public Shared Function CO_advInput(ByVal CO_Message As String, ByVal CO_Header As String, Optional ByVal CO_mPassword As String = "", Optional ByVal CO_mMessageButtonType As Integer = 0, Optional ByVal CO_mDialogAnswer As Integer = 0, Optional ByVal CO_ImgMessage As String = "", Optional ByVal e As Color = Nothing, Optional ByVal CO_MessageType As String = "Normal") As Integer

    Dim CO_Loop As Integer

    Try
      CO_Loop = 1
      CO_advInput = 0
      If CO_InWebClient = True Then
        CO_Loop = 1
      Else
        CO_Loop = 1
        If CO_advInputFrm Is Nothing Then
          CO_advInputFrm = New CO_advTitaniumGP_frmInputMessage
        Else
          CO_Loop = 1
          ' Unlike the other helpers, an existing input form is always disposed and replaced, so
          ' nothing from an earlier prompt carries over.
          CO_advInputFrm.Dispose()
          CO_advInputFrm = New CO_advTitaniumGP_frmInputMessage
        End If

        CO_Loop = 1
        If CO_advInputFrm.IsDisposed = True Then CO_advInputFrm = New CO_advTitaniumGP_frmInputMessage
        CO_Loop = 1
        If e = Nothing Then
          CO_advInputFrm.CO_StatusColor = Color.Transparent
        Else
          CO_Loop = 1
          CO_advInputFrm.CO_StatusColor = e
        End If
        CO_Loop = 1
        If CO_MessageType <> "Normal" Then CO_advInputFrm.Height = 88
        If CO_MessageType <> "Normal" Then
          CO_advInputFrm.Height = 225
          CO_advInputFrm.Width = 800
        End If
        CO_Loop = 1
        CO_advInputFrm.CO_mImgMessage = CO_ImgMessage
        CO_Loop = 1
        CO_advInputFrm.CO_Message = CO_Message
        CO_Loop = 1
        CO_advInputFrm.CO_Header = CO_Header
        CO_Loop = 1
        ' The button type and the expected password are handed to the form. The password box is
        ' cleared so it starts empty on every prompt.
        CO_advInputFrm.CO_mMessageButtonType = CO_mMessageButtonType
        CO_Loop = 1
        CO_advInputFrm.CO_mPassword = CO_mPassword
        CO_Loop = 1
        CO_advInputFrm.CO_txtPassword.Text = ""
        CO_Loop = 1

        CO_advInput = CO_advInputFrm.ShowDialog ' 0 - Button "OK"  |  1 - Button "CANCEL"

      End If


    Catch ex As Exception
      ' Any failure is reported in a box that shows the exception text and CO_Loop. The function
      ' then returns its current value, which is 0 unless the dialog had already returned.
      Dim CO_MsgBox1 As DialogResult = MessageBox.Show(ex.Message & " " & CO_Loop.ToString, "Error on second statement.")

    End Try

    Return CO_advInput

  End Function


End Class
End Namespace
