Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Namespace App
Class CaptchaRecoveryForm

    Shared TripleDES As New TripleDESCryptoServiceProvider

    Public IsRecoveryMode As Boolean = False

    Dim txt As String
    Dim GeneratedText As String
    Dim ClickNumber As Integer = 0

    Dim ShowingTGPPassword As Boolean = False

    Private Sub linkForgotPassword_LinkClicked(ByVal sender As System.Object,
                                        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkForgotPassword.LinkClicked
        If IsRecoveryMode Then

            ShowingTGPPassword = True

            Me.Opacity = 1

            Timer1.Enabled = False

            Me.Height = 100

            FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

            Me.BackgroundImage = ImageResources.TGPPassword

            linkForgotPassword.Visible = False

            picTitaniumGPLogo.Visible = False
            picCaptcha.Image = GenerateBitmap(GenerateRandomCaptchaText(), picCaptcha.Width, picCaptcha.Height, "Arial")
            Me.BringToFront()
        Else
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4018480), StringTable.ReadString(9819), 0, 0, "", Color.Azure, StringTable.ReadString(12546))
        End If

    End Sub

    Private Sub btnEmailPassword_Click(ByVal sender As System.Object,
                                       ByVal e As System.EventArgs) Handles btnEmailPassword.Click

        'Aca traeria la pwd desde el Web Service
        Dim ServiceAddress As String = StringTable.ReadString(862942)
        Dim ProgressStep As Integer = 0
        Try

            Dim GPCode As String
            Dim UserId As String
            Dim connection As New SqlClient.SqlConnection
            Dim cmd As New SqlClient.SqlCommand
            Dim reader As SqlClient.SqlDataReader
            Dim sqlstatement As String
            Dim FirstName As String
            Dim LastName As String
            Dim Email As String
            Dim AdCompId As String
            Dim myRandomNum As Integer

            Dim LastNameArray As New ArrayList
            Dim FirstNameArray As New ArrayList
            Dim EmailArray As New ArrayList
            Dim AdCompArray As New ArrayList

            If DictionaryAddIn.LoginWindow.IsOpen Then
                Dim PreviousFocus As IntPtr = DictionaryAddIn.SetFocus(DictionaryAddIn.FindWindowByTitle("TitaniumGP"))
                DictionaryAddIn.LoginWindow.UserId.RunValidate()
                If DictionaryAddIn.LoginWindow.UserId.Value.ToUpper.Trim = "EXAMPLE\JSMITH" _
                     Or DictionaryAddIn.LoginWindow.UserId.Value.ToUpper.Trim = "EXAMPLE\JOHN.SMITH" Then

                    Dim result_5 As DialogResult = MessageBox.Show("This process is not allowed to run under your Profile !", "Information", MessageBoxButtons.OK,
                                                      MessageBoxIcon.Hand)
                    Return
                End If
            End If

            ProgressStep = 1

            If GeneratedText.ToUpper <> txtCode.Text.ToUpper.Trim Then
                Dim res As System.Windows.Forms.DialogResult = MessageBox.Show("The Security code was not recognized, try again", "Information", MessageBoxButtons.OK,
                                                      MessageBoxIcon.Exclamation)
                ReloadCaptcha()
                Exit Sub
            End If

            txtCode.Text = ""

            UserId = DictionaryAddIn.LoginWindow.UserId.Value.Trim

            ProgressStep = 2

            Dim strExeDir As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).Trim

            If String.IsNullOrEmpty(strExeDir) Then strExeDir = "L:\Titanium\TitaniumProjects\TitaniumGP\TitaniumGPdll\bin\"

            ProgressStep = 3
            Dim strExeDir2 As String = strExeDir
            strExeDir = strExeDir.Replace("bin\Debug", "").Replace("bin\Release", "")
            Dim strExeDir3 As String = strExeDir2.Replace("bin\Debug", "")

            ProgressStep = 4

            If Not My.Computer.FileSystem.FileExists(strExeDir & "GPValidationFile.fmi") Then
                Dim ress As System.Windows.Forms.DialogResult = MessageBox.Show("The required file (BLR Validation) was not loaded, please contact the system administrator!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End If

            ProgressStep = 5
            GPCode = System.IO.File.ReadAllText(strExeDir & "GPValidationFile.fmi")

            GPCode = LookupHandlers.DecryptString(GPCode)

            If GPCode.Trim = "" Then
                Dim MessageShown As Boolean = DictionaryAddIn.ShowMessage("BLR Validation file is empty !", "Login", 0, 0, "", Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If

            ProgressStep = 6

            Dim DBCompanies As String = ""
            Dim DBUsers As String = ""
            Dim LoginDomainUsers As String = ""
            Dim Locations As String = ""
            Dim AdCompIds As String = ""
            Dim UserPasswords As String = ""
            Dim UserPasswordHashs As String = ""
            Dim DBServers As String = ""

            Dim Lines() As String = GPCode.Split(New Char() {CChar("|")})

            ProgressStep = 7

            For Each LineofText As String In Lines

                If LineofText.Length < 4 Then
                    Exit For
                End If

                LineofText = LineofText.Replace(vbLf, "").Trim & Space(30)

                If LineofText.Substring(0, 5) = "D025:" Then
                    DBCompanies = Mid(LineofText, 6)
                End If

                If LineofText.Substring(0, 8) = StringTable.ReadString(3905801) Then
                    DBUsers = Mid(LineofText, 9)
                End If

                If LineofText.Substring(0, 11) = StringTable.ReadString(3905857) Then
                    LoginDomainUsers = Mid(LineofText, 12)
                End If

                If LineofText.Substring(0, 14) = StringTable.ReadString(3905880) Then
                    Locations = Mid(LineofText, 15)
                End If

                If LineofText.Substring(0, 9) = StringTable.ReadString(3905909) Then
                    AdCompIds = Mid(LineofText, 10)
                End If

                If LineofText.Substring(0, 10) = StringTable.ReadString(3905945) Then
                    UserPasswords = Mid(LineofText, 11)
                End If

                If LineofText.Substring(0, 8) = StringTable.ReadString(3905966) Then
                    UserPasswordHashs = Mid(LineofText, 9)
                End If

                If LineofText.Substring(0, 8) = StringTable.ReadString(3905928) Then
                    DBServers = Mid(LineofText, 9)
                End If

                ' INsert Emails into arraylist
                LineofText = LineofText.Trim

                If LineofText.Length > 4 _
                    And LineofText.IndexOf(StringTable.ReadString(4019364)) > 0 _
                    And LineofText.IndexOf(StringTable.ReadString(4019373)) > 0 Then

                    LineofText = LineofText & Space(100)

                    If LineofText.ToUpper.StartsWith(StringTable.ReadString(3907051) & UserId.ToUpper & StringTable.ReadString(111929)) Then
                        LastNameArray.Add(LineofText.Substring(LineofText.IndexOf(StringTable.ReadString(4019364)) + 4, LineofText.IndexOf(StringTable.ReadString(4019386)) - LineofText.IndexOf(StringTable.ReadString(4019364)) - 5))
                        Dim AdCompIndex As Integer = AdCompArray.Add(LineofText.Substring(LineofText.IndexOf(StringTable.ReadString(3907064)) + 2, LineofText.IndexOf(StringTable.ReadString(114462)) - LineofText.IndexOf(StringTable.ReadString(3907064)) - 2))
                        FirstNameArray.Add(LineofText.Substring(LineofText.IndexOf(StringTable.ReadString(4019386)) + 5, LineofText.IndexOf(StringTable.ReadString(4019373)) - LineofText.IndexOf(StringTable.ReadString(4019386)) - 6))
                        Dim EmailIndex As Integer = EmailArray.Add(LineofText.Substring(LineofText.IndexOf(StringTable.ReadString(4019373)) + 6))
                    End If

                End If

            Next

            DBCompanies = DBCompanies.Trim
            DBUsers = DBUsers.Trim
            LoginDomainUsers = LoginDomainUsers.Trim
            Locations = Locations.Trim
            AdCompIds = AdCompIds.Trim
            UserPasswords = UserPasswords.Trim
            UserPasswordHashs = UserPasswordHashs.Trim
            DBServers = DBServers.Trim

            ProgressStep = 8

            TripleDES.Key = LookupHandlers.TruncateHash(StringTable.ReadString(89248), TripleDES.KeySize \ 8)
            TripleDES.IV = LookupHandlers.TruncateHash("", TripleDES.BlockSize \ 8)

            ProgressStep = 9

            If DBCompanies.Trim = "" Then
                Dim testeo2 As DialogResult = MessageBox.Show("Attempt to login User ID ''" & UserId & "''has no access by Email Login!", "Login")
                ReloadCaptcha()
                Exit Sub
            End If

            connection.ConnectionString = DBCompanies
            connection.Open()
            cmd.Connection = connection
            cmd.CommandType = CommandType.Text

            ProgressStep = 10

            myRandomNum = CInt(System.Math.Ceiling(Rnd() * 20)) + 1

            If FirstNameArray.Count > myRandomNum And LastNameArray.Count > myRandomNum And EmailArray.Count > myRandomNum And AdCompArray.Count > myRandomNum Then
                FirstName = FirstNameArray(myRandomNum).ToString
                LastName = LastNameArray(myRandomNum).ToString
                Email = EmailArray(myRandomNum).ToString
                AdCompId = AdCompArray(myRandomNum).ToString
            Else
                Dim ResOutput As DialogResult = MessageBox.Show("Your Email Address was not found, please contact your system adminstrator to update it !", "Login")
                Exit Sub
            End If

            ProgressStep = 11

            If IsDBNull(FirstName) Or IsDBNull(LastName) Or IsDBNull(Email) Then
                Dim ResOutput As DialogResult = MessageBox.Show("Your profile contains incorrect information, please contact your system adminstrator to fix It !", "Login")
                Exit Sub
            End If

            If FirstName.Trim = "" Or LastName.Trim = "" Or Email.Trim = "" Then
                Dim ResOutput As DialogResult = MessageBox.Show("Your User Name is Invalid or the email is missing on the User's preferences  ! , Please contact the system administrator to let him know about this issue !", "Login")
                Exit Sub
            End If

            Dim SafeUserId As String = UserId.Replace("'", "''")

            sqlstatement = StringTable.ReadString(4019844) & SafeUserId & StringTable.ReadString(790795)
            cmd.CommandText = sqlstatement
            reader = cmd.ExecuteReader()

            If reader.Read() Then
                If reader(0) = 1 Then
                    Dim ResExists As DialogResult = MessageBox.Show(StringTable.ReadString(4019955) & UserId & StringTable.ReadString(4020054), "Login")
                    Exit Sub
                End If
            Else
                MessageBox.Show(StringTable.ReadString(4020093) & UserId, "Login")
                Exit Sub
            End If

            ProgressStep = 12

            reader.Close()

            sqlstatement = StringTable.ReadString(4020192)
            sqlstatement = sqlstatement & StringTable.ReadString(4020368) & SafeUserId & StringTable.ReadString(790795)
            sqlstatement = sqlstatement & StringTable.ReadString(4020676) & SafeUserId & StringTable.ReadString(4020773)
            sqlstatement = sqlstatement & StringTable.ReadString(4020804)
            sqlstatement = sqlstatement & StringTable.ReadString(99594)
            sqlstatement = sqlstatement & StringTable.ReadString(4020845) & SafeUserId & StringTable.ReadString(4020874)
            sqlstatement = sqlstatement & StringTable.ReadString(4020845) & SafeUserId & StringTable.ReadString(3907148) & FirstName.Replace("'", "''") & StringTable.ReadString(4020969)
            sqlstatement = sqlstatement & StringTable.ReadString(4020986)
            sqlstatement = sqlstatement & StringTable.ReadString(4021037) & SafeUserId & StringTable.ReadString(4021068)
            sqlstatement = sqlstatement & StringTable.ReadString(4021119)
            sqlstatement = sqlstatement & StringTable.ReadString(4021037) & SafeUserId & StringTable.ReadString(4021226)
            sqlstatement = sqlstatement & StringTable.ReadString(100603)

            cmd.CommandText = sqlstatement

            Dim x As Integer = cmd.ExecuteNonQuery()

            ProgressStep = 13

            connection.Close()

            ProgressStep = 14

            'Call the Webservice
            Try

                Dim BasicHttpBinding2 As New ServiceModel.BasicHttpBinding

                BasicHttpBinding2.Name = "BasicHttpBinding_ICigService"
                BasicHttpBinding2.AllowCookies = True

                BasicHttpBinding2.MaxReceivedMessageSize = 400000000
                BasicHttpBinding2.MaxBufferSize = 400000000
                BasicHttpBinding2.MaxBufferPoolSize = 400000000

                'Security
                BasicHttpBinding2.Security.Mode = ServiceModel.BasicHttpSecurityMode.Transport

                BasicHttpBinding2.ReaderQuotas.MaxDepth = 400000000
                BasicHttpBinding2.ReaderQuotas.MaxArrayLength = 400000000
                BasicHttpBinding2.ReaderQuotas.MaxStringContentLength = 400000000

                Dim baseAddress2 As ServiceModel.EndpointAddress = daltaDex.VendorServiceAddress.For(ServiceAddress, BasicHttpBinding2)
                Dim client As New EmailServiceClient(BasicHttpBinding2, baseAddress2)

                TripleDES.Key = LookupHandlers.TruncateHash(StringTable.ReadString(89248), TripleDES.KeySize \ 8)
                TripleDES.IV = LookupHandlers.TruncateHash("", TripleDES.BlockSize \ 8)

                Dim TextToEncrypt As String = ""
                TextToEncrypt = TextToEncrypt & StringTable.ReadString(863080)
                TextToEncrypt = TextToEncrypt & Locations & StringTable.ReadString(18986)
                TextToEncrypt = TextToEncrypt & Email & StringTable.ReadString(18986)
                TextToEncrypt = TextToEncrypt & DBServers & StringTable.ReadString(18986)
                TextToEncrypt = TextToEncrypt & StringTable.ReadString(18986)
                TextToEncrypt = TextToEncrypt & AdCompId & StringTable.ReadString(18986)
                TextToEncrypt = TextToEncrypt & StringTable.ReadString(863114) & System.Net.Dns.GetHostName.Trim & StringTable.ReadString(863179) & DateTime.Now.ToString & StringTable.ReadString(18986)
                TextToEncrypt = TextToEncrypt & LastName & StringTable.ReadString(18986)
                TextToEncrypt = TextToEncrypt & StringTable.ReadString(3908820)
                TextToEncrypt = If(TextToEncrypt, "")
                Dim Textencrypted As String = CStr(LookupHandlers.EncryptString(StringTable.ReadString(4021279), Email, TextToEncrypt))

                ProgressStep = 15

                Dim PlainBytes As Byte() = Encoding.Unicode.GetBytes(Textencrypted)
                Dim MemStream As New MemoryStream()
                Dim cryptoStream2 As New CryptoStream(MemStream, TripleDES.CreateEncryptor(), CryptoStreamMode.Write)
                cryptoStream2.Write(PlainBytes, 0, PlainBytes.Length)
                cryptoStream2.FlushFinalBlock()
                TextToEncrypt = Convert.ToBase64String(MemStream.ToArray())

                ProgressStep = 16

                TextToEncrypt = client.SendPasswordEmail(StringTable.ReadString(846648), TextToEncrypt)

                ProgressStep = 17

                Dim result_6 As DialogResult = MessageBox.Show("We sent You your new Password: " & TextToEncrypt & vbCrLf & "Please use it to login !", "Titanium Password", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Email Alert")
            End Try

            FormBorderStyle = Windows.Forms.FormBorderStyle.None

            Me.BackgroundImage = Nothing

            linkForgotPassword.Visible = True

            picTitaniumGPLogo.Visible = True

            Me.Height = 18

        Catch ex As Exception
            Dim result_3 As DialogResult = MessageBox.Show("Error TGP-001 Step:" & ProgressStep.ToString & ",Message: " & ex.Message, "FENNONEX - TGP")
        End Try

    End Sub 'Code Validation

    Private Function GenerateRandomCaptchaText()

        'Genera el texto del Captcha
        Dim chars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim generator As New Random()
        Dim letterIndex As Integer = generator.Next(0, chars.Length)
        Dim firstChar As Char = chars(letterIndex)

        GeneratedText = firstChar.ToString & Mid(CInt(generator.NextDouble() * 100000).ToString & "g2ap3U", 1, 3)
        GenerateRandomCaptchaText = GeneratedText
    End Function

    ''' <summary>
    '''     <para>Creates a type of bitmap.</para>
    ''' </summary>
    '''
    ''' <returns>
    ''' <c>Bitmap</c>
    ''' </returns>
    Private Function GenerateBitmap(text As String, width As Integer, height As Integer, fontName As String) As Bitmap

        Dim bmp As New Bitmap(width, height)
        Dim g As Graphics = Graphics.FromImage(bmp)

        ' Let's use some antialiasing to smooth the text.
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        ' Be sure to use one rectangle so the perspective warp is always the same.
        Dim bounds As New RectangleF(0, 0, width, height)

        ' This hatched brush is used to fill the background and create
        ' a little noise.
        Dim brush As Brush = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.SmallConfetti, Color.LightGray, Color.White)

        ' Pop the background over with noise.
        g.FillRectangle(brush, bounds)

        ' Find the largest possible font size that will fit in the bitmap.
        Dim fontSize As Single = CSng(height + 1)
        Dim textSize As SizeF
        Dim fnt As Font
        Do
            fontSize -= 1
            fnt = New Font(fontName, fontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            textSize = g.MeasureString(text, fnt)
        Loop While textSize.Width > width OrElse textSize.Height > height

        ' Set the text format.
        Dim txtformat As New StringFormat()
        txtformat.Alignment = StringAlignment.Center
        txtformat.LineAlignment = StringAlignment.Center

        ' Add the text to a GraphicsPath and center it in the rectangle.
        Dim path As New Drawing2D.GraphicsPath()
        path.AddString(text, fnt.FontFamily, CInt(Me.Font.Style), fnt.Size, bounds, txtformat)

        Dim rnd As New Random()
        Dim pts() As PointF = {
            New PointF(CSng(rnd.[Next](width) / 4), CSng(rnd.[Next](height) / 4)),
            New PointF(width - CSng(rnd.[Next](width) / 4), CSng(rnd.[Next](height) / 4)),
            New PointF(CSng(rnd.[Next](width) / 4), height - CSng(rnd.[Next](height) / 4)),
            New PointF(width - CSng(rnd.[Next](width) / 4), height - CSng(rnd.[Next](height) / 4))}

        'Warp the text by using our predefined points as a guide.
        Dim mtx As New Drawing2D.Matrix()
        path.Warp(pts, bounds, mtx, Drawing2D.WarpMode.Perspective, 0)

        'Create another brush and draw the text.
        brush = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.LargeConfetti, Color.LightGray, Color.DarkGray)
        g.FillPath(brush, path)

        'Add some more noise after
        Dim n As Integer = Math.Max(width, height)
        Dim i As Integer
        For i = 0 To CInt((width * height) / 30)
            Dim x As Integer = rnd.[Next](width)
            Dim y As Integer = rnd.[Next](height)
            Dim w As Integer = CInt(rnd.[Next](n) / 50)
            Dim h As Integer = CInt(rnd.[Next](n) / 50)
            g.FillEllipse(brush, x, y, w, h)
        Next i

        ' Add a few lines for more noise.
        Dim j As Integer
        For j = 1 To 5
            Dim x1 As Integer = rnd.[Next](width)
            Dim y1 As Integer = rnd.[Next](height)
            Dim x2 As Integer = rnd.[Next](width)
            Dim y2 As Integer = rnd.[Next](height)
            g.DrawLine(Pens.DarkGray, x1, y1, x2, y2)
        Next j

        ' Add a few more lines for more noise.
        Dim k As Integer
        For k = 1 To 5
            Dim x1 As Integer = rnd.[Next](width)
            Dim y1 As Integer = rnd.[Next](height)
            Dim x2 As Integer = rnd.[Next](width)
            Dim y2 As Integer = rnd.[Next](height)
            g.DrawLine(Pens.LightGray, x1, y1, x2, y2)
        Next k

        ' Clean up.
        path.Dispose()
        brush.Dispose()
        fnt.Dispose()
        g.Dispose()

        Return bmp

    End Function

    'Reload captcha picture box
    Private Sub btnReloadCaptcha_Click(ByVal sender As System.Object,
                                       ByVal e As System.EventArgs) Handles btnReloadCaptcha.Click
        If ClickNumber > 10 Then
            Close()
        End If
        ReloadCaptcha()
        Dim focused As Boolean = txtCode.Focus()
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not IsRecoveryMode Then
            linkForgotPassword.Text = ">>Secure Login<<"
        End If

        Me.Opacity = 0.4

        Timer1.Interval = 3000
        Timer1.Enabled = False

        'Display The Version Number
        lblVersion.Left = picTitaniumGPLogo.Left + picTitaniumGPLogo.Width + 5
        lblVersion.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString.Trim

    End Sub

    Private Sub Form2_MouseEnter(ByVal sender As System.Object,
                                       ByVal e As System.EventArgs) Handles Me.MouseEnter, picTitaniumGPLogo.MouseEnter, linkForgotPassword.MouseEnter
        If Not ShowingTGPPassword Then
            Timer1.Enabled = True
            Me.Opacity = 1

        End If
    End Sub

    Private Sub ReloadCaptcha()
        txtCode.Text = ""

        picCaptcha.Image = GenerateBitmap(GenerateRandomCaptchaText(), picCaptcha.Width, picCaptcha.Height, "Arial")

        ClickNumber = ClickNumber + 1

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not ShowingTGPPassword Then
            Me.Opacity = 0.4
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub Form1_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize

        If Me.Height < (picCaptcha.Top + picCaptcha.Height) And Me.Height > 35 Then
            Me.Height = 200
        End If

    End Sub


End Class
End Namespace
