Option Compare Text
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions

Namespace A
''' <summary>
''' Form whose link expands it into a captcha-guarded password reminder. A correct code starts the
''' email flow in CO_btnEmailPassword_Click, and CO_iTimesCaptcha limits how many new captchas can
''' be drawn before a reload click closes the form.
''' </summary>
Public Class CO_advTitaniumGP_frmInitialize

#Region "Declaraciones"
    ''' <summary>
    ''' Public switch, True by default. When False, the forgot-password link shows a CO_advMessage
    ''' instead of opening the reminder panel, and Load leaves the link text unchanged.
    ''' </summary>
    Public CO_TGPPasswordEnabled As Boolean = True
    Private CO_sUserID As String
    ''' <summary>
    ''' Code drawn in the current captcha. CO_GetPassCode sets it, and CO_btnEmailPassword_Click
    ''' compares it with the typed code.
    ''' </summary>
    Private CO_sCaptcha As String
    ''' <summary>
    ''' Counts captchas drawn by CO_GetCaptcha, including those drawn after a wrong code or a user
    ''' without access. The reload button closes the form once the count exceeds 2.
    ''' </summary>
    Private CO_iTimesCaptcha As Integer = 0
    ''' <summary>
    ''' Set only when the reminder panel opens; until then the timer tick and mouse-enter handlers
    ''' change nothing.
    ''' </summary>
    Private CO_isFormOpened As Boolean = False
    ' The caption of this form's message boxes.
    Private Const strMSGGlobalTMsg As String = "Titanium GP"

#End Region
#Region "Declaraciones Triple DES"
    ''' <summary>
    ''' Shared by every instance of the form, so its Key and IV are assigned again right before each
    ''' use rather than carried over from earlier calls.
    ''' </summary>
    Private Shared CO_TripleDesPR As New System.Security.Cryptography.TripleDESCryptoServiceProvider
#End Region

    ''' <summary>
    ''' The designer controls are built here, before any event handler below can run.
    ''' </summary>
    Public Sub New()
        CO_InitializeComponent()
    End Sub

#Region "Funciones de Usuario"
    ''' <summary>
    ''' Opens the reminder panel: the form grows to 455 pixels, the background is swapped, and the
    ''' link and logo are hidden. The first captcha is drawn through CO_CaptchaImage directly, so
    ''' this first image does not count toward CO_iTimesCaptcha.
    ''' </summary>
    Private Sub CO_LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CO_linkForgotPassword.LinkClicked
        ' Catch with a bare Throw rethrows the same exception, so this handler behaves as if it
        ' had no Try; the same pattern recurs in the methods below.
        Try
            If CO_TGPPasswordEnabled Then
                CO_isFormOpened = True
                Me.Opacity = 0.7
                CO_Timer1.Enabled = True
                Me.Height = 455
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                Me.BackgroundImage = My.Resources.TGPPassword
                CO_linkForgotPassword.Visible = False
                CO_picTitaniumGPLogo.Visible = False
                CO_picCaptcha.Image = CO_CaptchaImage(CO_GetPassCode, CO_picCaptcha.Width, CO_picCaptcha.Height, "Arial")
                Me.BringToFront()
            Else
                CO_advMessage("180", "3450544", 1, 0, "", Color.Azure, "20")
            End If
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs the whole reminder. It checks the login user id and the captcha, reads and decrypts the
    ''' .crm file beside the assembly, and picks one of that user's entries. It then checks admin
    ''' rights in SQL, stores the chosen address, sends an encrypted message to the email service
    ''' and restores the small layout.
    ''' </summary>
    Private Sub CO_btnEmailPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnEmailPassword.Click
        ' Endpoint of the SOAP email service used by the client built further down.
        Dim sURI As String = "http://203.0.113.10/TitaniumGP/A_Advanced_Tools/CO_AdvTitaniumGP_EmailFunctions.asmx"
        ' Progress marker raised between steps; the outer Catch shows it with the exception text
        ' so the failing stage can be told apart.
        Dim l_iRegister As Integer = 0
        Dim l_cnx As New SqlClient.SqlConnection
        Try
            Dim l_com As New SqlClient.SqlCommand
            Dim l_arDESECR As New ArrayList
            Dim s_sAddress As New ArrayList
            Dim l_arrDESECRBody As New ArrayList
            Dim s_sMessage As New ArrayList
            Dim s_DESECR As String
            ' The body runs once: each failed check leaves with Exit While and the last statement
            ' exits as well. The loop thus works as a block with early exits, all of which still
            ' reach Finally.
            While True
                If CO_tnLoginWindow.IsOpen = True Then
                    ' When the login window is open, its user id is validated and the two admin
                    ' accounts below are refused, because s_Userid is taken from that field.
                    Dim l_hWnd As IntPtr = CO_SetFocus(CO_GetWindowHandle("TNPasswordUserStartup"))
                    CO_tnLoginWindow.UserId.RunValidate()
                    If (CO_tnLoginWindow.UserId.Value.ToUpper.Trim = "EXAMPLEDOMAIN\ADMIN") Or _
                       (CO_tnLoginWindow.UserId.Value.ToUpper.Trim = "SAMPLECORP\ADMIN") Then
                        Dim l_msg As DialogResult = _
                        MessageBox.Show("Coloque su userID en el Login de GP", strMSGGlobalTMsg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit While
                    End If
                End If
                l_iRegister = 1

                ' The typed code is trimmed and compared without case. A mismatch draws a new
                ' captcha, which counts toward the reload limit.
                If CO_sCaptcha.ToUpper <> Me.CO_txtCode.Text.ToUpper.Trim Then
                    Dim msgboxresult As DialogResult = MessageBox.Show("Log invalid validation code.", strMSGGlobalTMsg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    CO_GetCaptcha()
                    Exit While
                Else
                    Me.CO_txtCode.Text = ""
                End If
                Dim s_Userid As String = CO_tnLoginWindow.UserId.Value.Trim
                l_iRegister = 2
                ' GetDirectoryName applied to the CodeBase URI gives a folder path with a file:\
                ' prefix, which the next Replace calls strip before the path is used for file
                ' access.
                Dim s_UserLogin As String = _
                System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().CodeBase).Trim
                If String.IsNullOrEmpty(s_UserLogin) Then
                    s_UserLogin = "C:\Problemas"
                End If
                l_iRegister = 3
                Dim l_Login As String = s_UserLogin
                s_UserLogin = s_UserLogin.Replace("\RM00102.dll", "").Replace("file:\", "")
                l_Login = l_Login.Replace("\RM00102.dll", "")
                l_iRegister = 4
                ' A missing .crm file ends the flow with the message below; nothing is read,
                ' stored or sent.
                If My.Computer.FileSystem.FileExists(s_UserLogin & "\CrM6EiGe~.crm") = False Then
                    MessageBox.Show("The application is registered", strMSGGlobalTMsg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit While
                End If
                l_iRegister = 5
                'Obtener texto encriptado
                Dim l_txtEnc As String
                l_txtEnc = IO.File.ReadAllText(s_UserLogin & "\CrM6EiGe~.crm")
                'Desencriptar Archivo
                l_txtEnc = CO_DecData(l_txtEnc)
                ' A blank decrypted text stops the flow with a CO_advMessage before any parsing.
                If l_txtEnc.Trim = "" Then
                    CO_advMessage("189051", "3450695", 0, 0, "", Color.Red, "20")
                    Exit While
                End If
                l_iRegister = 6
                Dim st_sConn As String = ""
                Dim st_Empresa As String = ""
                Dim st_sDirT As String = ""
                Dim st_sUserT As String = ""
                Dim st_sPassT As String = ""
                Dim st_sData6 As String = ""
                Dim st_sData7 As String = ""
                Dim st_sData8 As String = ""

                ' Records are split on carriage return only; a following line feed is removed
                ' later by Trim. The loop stops at the first record shorter than 4 characters, so
                ' records after a blank line are never read.
                Dim sDatos As String() = l_txtEnc.Split(Chr(13))
                l_iRegister = 7
                For Each sDato As String In sDatos
                    If sDato.Length < 4 Then Exit For

                    ' Tabs are removed and 8 spaces appended so Substring(0, 8) cannot fail on
                    ' short records. Mid(sDato, 9) then takes everything after the 8-character
                    ' key, and the padding is trimmed after the loop.
                    sDato = sDato.Replace(vbTab, "").Trim & Space(8)

                    ' Each setting is an 8-character key, RM00 plus a digit, 01 and ~, followed by
                    ' its value. A later record with the same key overwrites an earlier one.
                    If sDato.Substring(0, 8) = "RM00" & "101~" Then st_sConn = Mid(sDato, 9)
                    If sDato.Substring(0, 8) = "RM00" & "201~" Then st_Empresa = Mid(sDato, 9)
                    If sDato.Substring(0, 8) = "RM00" & "301~" Then st_sDirT = Mid(sDato, 9)
                    If sDato.Substring(0, 8) = "RM00" & "401~" Then st_sUserT = Mid(sDato, 9)
                    If sDato.Substring(0, 8) = "RM00" & "501~" Then st_sPassT = Mid(sDato, 9)
                    If sDato.Substring(0, 8) = "RM00" & "601~" Then st_sData6 = Mid(sDato, 9)
                    If sDato.Substring(0, 8) = "RM00" & "701~" Then st_sData7 = Mid(sDato, 9)
                    If sDato.Substring(0, 8) = "RM00" & "801~" Then st_sData8 = Mid(sDato, 9)

                    sDato = sDato.Trim
                    ' User entries must be longer than 7 characters and contain a double quote and
                    ' a caret past the first position. A space is then appended so the text after
                    ' the caret is never empty.
                    If sDato.Length > 7 And sDato.IndexOf(Chr(34)) > 0 And sDato.IndexOf(Chr(94)) > 0 Then
                        sDato += Space(1)
                        ' Only entries keyed RM00102~ plus the current user id plus ~ are kept,
                        ' compared without case. All four lists grow together, so one index
                        ' selects a matching set.
                        If sDato.ToUpper.StartsWith("RM00" & "102~" & s_Userid.ToUpper & "~") Then
                            ' For the entry RM00102~JDOE~"K1|u@host^S1[M1], the quote-to-bar part
                            ' gives K1, bar-to-caret gives u@host, bracket-to-bracket gives M1,
                            ' and the text after the caret gives "S1[M1] ". A missing bar or
                            ' bracket makes Substring throw, which the outer Catch reports as
                            ' stage 7.
                            l_arDESECR.Add(sDato.Substring(sDato.IndexOf(Chr(34)) + 1, sDato.IndexOf(Chr(124)) - sDato.IndexOf(Chr(34)) - 1))
                            Dim l_iMsgIndex As Integer = s_sMessage.Add(sDato.Substring(sDato.IndexOf(Chr(91)) + 1, sDato.IndexOf(Chr(93)) - sDato.IndexOf(Chr(91)) - 1))
                            s_sAddress.Add(sDato.Substring(sDato.IndexOf(Chr(124)) + 1, sDato.IndexOf(Chr(94)) - sDato.IndexOf(Chr(124)) - 1))
                            Dim l_iBodyIndex As Integer = l_arrDESECRBody.Add(sDato.Substring(sDato.IndexOf(Chr(94)) + 1))
                        End If
                    End If
                Next
                st_sConn = st_sConn.Trim()
                st_Empresa = st_Empresa.Trim
                st_sDirT = st_sDirT.Trim
                st_sUserT = st_sUserT.Trim
                st_sPassT = st_sPassT.Trim
                st_sData6 = st_sData6.Trim
                st_sData7 = st_sData7.Trim
                st_sData8 = st_sData8.Trim
                l_iRegister = 9
                ' Key and IV lengths follow the provider's KeySize and BlockSize in bytes, so
                ' CO_TruncateHash is asked for exactly as many bytes as TripleDES accepts.
                CO_TripleDesPR.Key = CO_TruncateHash("YOUR_ENCRYPTION_KEY", CO_TripleDesPR.KeySize \ 8)
                CO_TripleDesPR.IV = CO_TruncateHash("", CO_TripleDesPR.BlockSize \ 8)
                l_iRegister = 10
                ' Without a connection string the user is told there is no access and a new
                ' captcha is drawn; otherwise the connection is opened and bound to the command.
                If st_sConn.Trim = "" Then
                    MessageBox.Show("User " + s_Userid + " without access." + vbCrLf + vbCrLf + "Contact your system administrator", strMSGGlobalTMsg)
                    CO_GetCaptcha()
                    Exit While
                Else
                    l_cnx.ConnectionString = st_sConn
                    l_cnx.Open()
                    l_com.Connection = l_cnx
                    l_com.CommandType = CommandType.Text
                End If
                l_iRegister = 11
                ' Only the first three matching entries can be chosen. With five entries, Min
                ' gives 3, so Rnd() = 0.7 yields Int(2.1) = 2, the third entry.
                Dim l_iRandom As Integer = CInt(Int(Rnd() * Math.Min(3, s_sAddress.Count)))
                Dim s_Address As String 'Direccion de Correo
                Dim s_Msg As String 'Texto que se tiene que enviar
                Dim s_Sender As String
                ' Requiring every list to hold the index also covers a user with no entries, where
                ' the index is 0 and all the lists are empty.
                If s_sAddress.Count > l_iRandom And l_arDESECR.Count > l_iRandom And l_arrDESECRBody.Count > l_iRandom And s_sMessage.Count > l_iRandom Then
                    s_Address = s_sAddress(l_iRandom).ToString
                    s_DESECR = l_arDESECR(l_iRandom).ToString
                    s_Sender = l_arrDESECRBody(l_iRandom).ToString
                    s_Msg = s_sMessage(l_iRandom).ToString
                Else
                    Dim l_msg As DialogResult = _
                    MessageBox.Show("There is not a registered email.", strMSGGlobalTMsg)
                    Exit While
                End If
                l_iRegister = 14
                If IsDBNull(s_Address) Or IsDBNull(s_DESECR) Or IsDBNull(s_Sender) Then
                    MessageBox.Show("There is not a registered email.", strMSGGlobalTMsg)
                    Exit While
                End If
                ' A blank address, first field or body text counts as no registered email, the
                ' same as an empty list.
                If s_Address.Trim = "" Or s_DESECR.Trim = "" Or s_Sender.Trim = "" Then
                    Dim l_msg As DialogResult = _
                    MessageBox.Show("There is not a registered email.", strMSGGlobalTMsg)
                    Exit While
                End If
                ' Reads the user's SY01200 row. A first column of 0 is refused as not a company
                ' administrator, and a missing row is refused as well.
                Dim l_sSql_Str As String = "SELECT CONVERT(TINYINT, SY01200.CO_COMPANY_DB) REGISTER FROM SY01200 WHERE SY01200.USERID=@USERID"
                l_com.CommandText = l_sSql_Str
                l_com.Parameters.AddWithValue("@USERID", s_Userid)
                Dim l_drdr As SqlClient.SqlDataReader = l_com.ExecuteReader
                If l_drdr.Read Then
                    If l_drdr(0) = 0 Then
                        Dim l_msg As DialogResult = _
                        MessageBox.Show("User " & s_Userid & " must be a company administrator.", strMSGGlobalTMsg)
                        Exit While
                    End If
                Else
                    MessageBox.Show("Must be a administrator Titanium GP. User: " & s_Userid, strMSGGlobalTMsg)
                    Exit While
                End If
                l_iRegister = 15
                l_drdr.Close()
                ' One batch inserts the user into CO00400 when absent, writes the chosen address
                ' to CO_DES_EMAIL, then selects both back. ExecuteNonQuery runs the whole batch
                ' and discards the selected rows.
                l_sSql_Str = "IF NOT EXISTS (SELECT USERID FROM CO00400 "
                l_sSql_Str = l_sSql_Str & "WHERE USERID=@USERID) "
                l_sSql_Str = l_sSql_Str & "INSERT INTO CO00400 (USERID) VALUES (@USERID)"
                l_sSql_Str += "; "
                l_sSql_Str += "UPDATE CO00400 SET "
                l_sSql_Str = l_sSql_Str & "USERID=@USERID, "
                l_sSql_Str = l_sSql_Str & "CO_DES_EMAIL=@EMAIL WHERE USERID=@USERID"
                l_sSql_Str += "; "
                l_sSql_Str = l_sSql_Str & "SELECT USERID FROM CO00400 WHERE USERID=@USERID"
                l_sSql_Str += "; "
                l_sSql_Str = l_sSql_Str & "SELECT CO_DES_EMAIL FROM CO00400 WHERE USERID=@USERID"
                l_sSql_Str += ""
                l_com.CommandText = l_sSql_Str
                ' @USERID, added for the SY01200 query, stays on the same command and is reused by
                ' this batch alongside @EMAIL.
                l_com.Parameters.AddWithValue("@EMAIL", s_Address)
                Dim l_Row As Integer = l_com.ExecuteNonQuery()
                l_iRegister = 16
                ' The connection is closed before the web call; Finally closes it again, which
                ' SqlConnection permits.
                l_cnx.Close()
                l_iRegister = 17
                ' Failures of the web call are shown here on their own, and the form still returns
                ' to its small layout afterwards.
                Try
                    ' Plain HTTP binding with security mode None. Message size, buffer and reader
                    ' quotas are raised to 900000 so larger payloads fit.
                    Dim EmailFunctions_SOAP_Binding As New System.ServiceModel.BasicHttpBinding()
                    Dim email_endpointAddress As System.ServiceModel.EndpointAddress = _
                    daltaDex.VendorServiceAddress.For(sURI, EmailFunctions_SOAP_Binding)

                    'Applying property values explicitly
                    EmailFunctions_SOAP_Binding.Name = _
                    "CO_advTitaniumGP_EmailFunctionsSoap"
                    EmailFunctions_SOAP_Binding.AllowCookies = True
                    EmailFunctions_SOAP_Binding.MaxReceivedMessageSize = 900000
                    EmailFunctions_SOAP_Binding.MaxBufferSize = 900000
                    EmailFunctions_SOAP_Binding.MaxBufferPoolSize = 900000
                    EmailFunctions_SOAP_Binding.Security.Mode = _
                    System.ServiceModel.BasicHttpSecurityMode.None
                    EmailFunctions_SOAP_Binding.ReaderQuotas.MaxDepth = 32
                    EmailFunctions_SOAP_Binding.ReaderQuotas _
                        .MaxArrayLength = 900000
                    EmailFunctions_SOAP_Binding.ReaderQuotas _
                        .MaxStringContentLength = 900000
                    Dim client As New CO_advTitaniumGP_EmailFunctionsSoapClient( _
                        EmailFunctions_SOAP_Binding, email_endpointAddress)
                    ' Key and IV are set again on the shared provider just before the encryptor is
                    ' created from it.
                    CO_TripleDesPR.Key = CO_TruncateHash("YOUR_ENCRYPTION_KEY", CO_TripleDesPR.KeySize \ 8)
                    CO_TripleDesPR.IV = CO_TruncateHash("", CO_TripleDesPR.BlockSize \ 8)
                    Dim EmailMessage As String
                    EmailMessage = ""
                    ' Message lines in order: a title, the st_sUserT setting, the entry's body
                    ' text, the st_sData8 setting, a blank line, the entry's message, host name
                    ' and local time, the entry's first field, and a closing line.
                    EmailMessage += "Access System Template Titanium GP" & vbCrLf
                    EmailMessage = EmailMessage & st_sUserT & vbCrLf
                    EmailMessage = EmailMessage & s_Sender & vbCrLf
                    EmailMessage = EmailMessage & st_sData8 & vbCrLf
                    EmailMessage += vbCrLf
                    EmailMessage = EmailMessage & s_Msg & vbCrLf
                    EmailMessage = EmailMessage & "Computer: " & System.Net.Dns.GetHostName().Trim & " Date: " & System.DateTime.Now.ToString & vbCrLf
                    EmailMessage = EmailMessage & s_DESECR & vbCrLf
                    EmailMessage += "Titanium GP"
                    EmailMessage += ""
                    ' The wrapped instruction text is turned into UTF-16 bytes,
                    ' TripleDES-encrypted into MemoryEm and Base64-encoded as the service
                    ' argument.
                    Dim CodeEncriptado As String = CO_xmlTGPInstruction("EMAILMessage", s_Sender, EmailMessage)
                    l_iRegister = 18
                    Dim CODatos As Byte() = System.Text.Encoding.Unicode.GetBytes(CodeEncriptado)
                    Dim MemoryEm As New IO.MemoryStream
                    Dim CodeStream As New Security.Cryptography.CryptoStream( _
                        MemoryEm, _
                        CO_TripleDesPR.CreateEncryptor(), _
                        Security.Cryptography.CryptoStreamMode.Write)
                    CodeStream.Write(CODatos, 0, CODatos.Length)
                    ' FlushFinalBlock writes the padded last block; without it MemoryEm would lack
                    ' the end of the ciphertext.
                    CodeStream.FlushFinalBlock()
                    EmailMessage = Convert.ToBase64String(MemoryEm.ToArray)
                    l_iRegister = 19
                    ' The service reply replaces EmailMessage and is shown as the address the
                    ' password was sent to.
                    EmailMessage = client.CO_EmailCode("CO_EmailPassword", EmailMessage)
                    l_iRegister = 20
                    Dim l_msgSent As DialogResult = _
                    MessageBox.Show("Your current password has been sent to: " & EmailMessage & vbCrLf & vbCrLf & "                 Please check your email-inbox.", _
                        "Password reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, strMSGGlobalTMsg)
                End Try
                ' Restores the small layout: no background image, link and logo visible again. The
                ' height of 251 pairs with the 455 set when the panel opens.
                FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                Me.BackgroundImage = Nothing
                CO_linkForgotPassword.Visible = True
                CO_picTitaniumGPLogo.Visible = True
                Me.Height = 251
                Exit While
            End While
        Catch ex As Exception
            ' Any uncaught failure is shown with the last progress marker reached, so the message
            ' tells which stage failed.
            MessageBox.Show("Problema en línea: " & l_iRegister.ToString & vbCrLf & vbCrLf & ex.Message, "Mensaje de Error")
        Finally
            ' Runs on every exit path, including each Exit While taken after the connection was
            ' opened.
            l_cnx.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a five-character code: one letter from the first string, then Mid(..., 4, 4), which
    ''' is the 4th to 7th characters of a random integer's digits followed by a fixed letter tail.
    ''' The code is stored in CO_sCaptcha and also returned.
    ''' </summary>
    Private Function CO_GetPassCode()
        Try
            Dim CO_captchaLetters As String = "BGVWAGASFCVDSABGAHDDDDDSABHAJJAJUJWHGWYASCBWEGTKDS"
            Dim CO_random As New Random()
            Dim iPos As Integer = CO_random.Next(0, CO_captchaLetters.Length)
            Dim sLetter As Char = CO_captchaLetters(iPos)
            ' For NextDouble 0.123456789 the integer is 123456789, and Mid gives 4567. A short
            ' number such as 42 gives 42ABAB..., so Mid returns BABS and the tail fills the code.
            CO_sCaptcha = sLetter.ToString & Strings.Mid((CType(CO_random.NextDouble * 1000000000, Integer)).ToString & "ABABSAASCCCFGDSSVSBSBABDDDDDDFGATAHDGGSFGSDDDAAASSDSDSSSSSJJJAAADDDSGASHSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSSGDGDGDGDGDGDGDGDGDGDDGHDDHFHFHFKFKF", 4, 4)
            Return CO_sCaptcha
        Catch
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Draws Code on a confetti background, warps it in perspective and adds random circles and
    ''' lines as noise. The returned Bitmap has the requested size.
    ''' </summary>
    Private Function CO_CaptchaImage(ByVal Code As String, ByVal Width As Integer, ByVal Height As Integer, ByVal FontFam As String) As Bitmap
        Try
            Dim _Image As Bitmap = New Bitmap(Width, Height)
            Dim g As Graphics = Graphics.FromImage(_Image)
            ' This is to give the Image a smoother look **
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            ' Fill in background color
            Dim rect As RectangleF = New RectangleF(0, 0, Width, Height)
            Dim hatchBrush As Brush = New  _
            System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.SmallConfetti, Color.LightGray, Color.White)
            g.FillRectangle(hatchBrush, rect)

            ' Get word length to draw.
            Dim emSize As Single = Height + 10

            ' Keep shrinking font by 1 until font matches length of string
            Dim l_sizef As SizeF
            Dim l_font As Font = Nothing
            ' The font starts at Height + 9 pixels and shrinks by one until the measured text fits
            ' both dimensions. For Height 50 it tries 59, 58 and so on; a size that drops to zero
            ' makes the Font constructor throw.
            Do
                emSize -= 1
                If l_font IsNot Nothing Then l_font.Dispose()
                l_font = New Font(FontFam, emSize, FontStyle.Bold, GraphicsUnit.Pixel)
                l_sizef = g.MeasureString(Code, l_font)
            Loop While (l_sizef.Width > Width OrElse l_sizef.Height > Height)

            ' Center the text both vertically and horizontally
            Dim sf As StringFormat = New StringFormat()
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center

            ' Warp the word (in Captcha.Shapes path region)
            Dim shapes As New System.Drawing.Drawing2D.GraphicsPath
            ' The path uses the form's own font style at the size found above, centered in the
            ' full rectangle by the StringFormat.
            shapes.AddString(Code, l_font.FontFamily, Me.Font.Style, l_font.Size, rect, sf)
            ' One Random drives the warp corners and all the noise. Each corner is pulled inward
            ' by up to a sixth of the width and a quarter of the height; for Width 200 the
            ' top-left x falls between 0 and about 33.
            Dim l_rnd As New Random

            ' Get warp points on the word
            Dim pts() As PointF = _
                {New PointF(l_rnd.Next(Width) / 6, l_rnd.Next(Height) / 4), _
                 New PointF(Width - l_rnd.Next(Width) / 6, l_rnd.Next(Height) / 4), _
                 New PointF(l_rnd.Next(Width) / 6, Height - l_rnd.Next(Height) / 4), _
                 New PointF(Width - l_rnd.Next(Width) / 6, Height - l_rnd.Next(Height) / 4)}
            Dim matrix As New System.Drawing.Drawing2D.Matrix
            ' Perform the warp
            shapes.Warp(pts, rect, matrix, System.Drawing.Drawing2D.WarpMode.Perspective, 0.0F)

            ' Draw words
            hatchBrush.Dispose()
            ' The text is filled with a darker confetti brush than the background so it stands
            ' out, and the noise circles reuse this brush.
            hatchBrush = New  _
              System.Drawing.Drawing2D.HatchBrush( _
                System.Drawing.Drawing2D.HatchStyle.SmallConfetti, _
                Color.LightGray, Color.DarkGray)
            g.FillPath(hatchBrush, shapes)

            ' Add some small random circles to the background of the image
            Dim IntMax As Integer = System.Math.Max(Width, Height)
            ' The inclusive bound gives Width * Height / 16 + 1 circles; a 200 by 50 image gets
            ' 626.
            For i As Integer = 0 To (Width * Height / 16)
                Dim rx As Integer = l_rnd.Next(Width)
                Dim ry As Integer = l_rnd.Next(Height)
                ' Circle sides are up to a 25th of the larger dimension; for 200 that is at most
                ' 199 / 25, rounded to 8 pixels.
                Dim rw As Integer = l_rnd.Next(IntMax) / 25
                Dim rh As Integer = l_rnd.Next(IntMax) / 25
                g.FillEllipse(hatchBrush, rx, ry, rw, rh)
            Next i

            'draw random lines as another noise type in the background
            For c As Integer = 0 To 200
                ' draw gray lines
                Dim x1 As Integer = l_rnd.Next(Width)
                Dim y1 As Integer = l_rnd.Next(Height)
                Dim x2 As Integer = l_rnd.Next(Width)
                Dim y2 As Integer = l_rnd.Next(Height)
                g.DrawLine(Pens.DarkGray, x1, y1, x2, y2)
            Next
            ' Inclusive bounds give 201 dark lines above and 101 light lines here.
            For c As Integer = 0 To 100
                ' draw light gray lines
                Dim x1 As Integer = l_rnd.Next(Width)
                Dim y1 As Integer = l_rnd.Next(Height)
                Dim x2 As Integer = l_rnd.Next(Width)
                Dim y2 As Integer = l_rnd.Next(Height)
                g.DrawLine(Pens.LightGray, x1, y1, x2, y2)
            Next

            ' Dispose of resources
            shapes.Dispose()
            hatchBrush.Dispose()
            l_font.Dispose()
            ' Graphics, font, path and brush are released, but the bitmap is returned undisposed,
            ' so it belongs to the caller, here the captcha picture box.
            g.Dispose()

            'Return image
            Return (_Image)
        Catch
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Once CO_GetCaptcha has drawn three captchas, from reloads, wrong codes or denied access, the
    ''' next click closes the form instead of drawing another. Otherwise focus returns to the code
    ''' box.
    ''' </summary>
    Private Sub CO_btnReloadCaptcha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnReloadCaptcha.Click
        Try
            If CO_iTimesCaptcha > 2 Then
                Me.Close()
                Exit Sub
            End If
            CO_GetCaptcha()
            Dim l_bFocus As Boolean = Me.CO_txtCode.Focus()
        Catch
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' Starts the 7-second timer, places the version label 10 pixels to the right of the logo and
    ''' shows the executing assembly's version in it.
    ''' </summary>
    Private Sub CO_frmInitialize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If CO_TGPPasswordEnabled Then
                Me.CO_linkForgotPassword.Text = "Forgot password?"
            End If
            Me.Opacity = 0.7
            CO_Timer1.Interval = 7000
            CO_Timer1.Enabled = True
            Me.CO_lblVersion.Left = CO_picTitaniumGPLogo.Left + CO_picTitaniumGPLogo.Width + 10
            Me.CO_lblVersion.Text = Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString.Trim
        Catch
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the form, the logo and the link. Once the panel is open, entering any of them
    ''' stops the timer and sets the opacity.
    ''' </summary>
    Private Sub CO_frmInitialize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, CO_picTitaniumGPLogo.MouseEnter, CO_linkForgotPassword.MouseEnter
        Try
            If CO_isFormOpened Then
                CO_Timer1.Enabled = False
                Me.Opacity = 0.7
            End If
        Catch
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Clears the typed code, draws a new captcha sized to the picture box and counts it toward the
    ''' reload limit.
    ''' </summary>
    Private Sub CO_GetCaptcha()
        Try
            Me.CO_txtCode.Text = ""
            CO_picCaptcha.Image = CO_CaptchaImage(CO_GetPassCode, CO_picCaptcha.Width, CO_picCaptcha.Height, "Arial")
            CO_iTimesCaptcha += 1
        Catch
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Acts only after the panel has opened; the first tick sets the opacity and stops the timer,
    ''' so it fires once per enabling.
    ''' </summary>
    Private Sub CO_Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_Timer1.Tick
        Try
            If CO_isFormOpened Then
                Me.Opacity = 0.7
                CO_Timer1.Enabled = False
            End If
        Catch
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' While the captcha would be cut off, any height above 21 snaps back to 455; heights of 21 or
    ''' less are left as they are.
    ''' </summary>
    Private Sub CO_frmInitialize_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            If Me.Height < CO_picCaptcha.Top + CO_picCaptcha.Height And Me.Height > 21 Then
                Me.Height = 455
            End If
        Catch
            Throw
        End Try
    End Sub
#End Region
End Class
End Namespace
