' Keeps four shared SQL connections pointed at the current company database, and shows the
' add-in's modal prompts. EnsureConnected compares each connection's database with the trimmed
' DatabaseName and closes all open ones on any mismatch. It returns early when all four are open;
' otherwise it rebuilds all four through a GPConnection login. Each prompt function calls the
' Dexterity DexWarning function when UseDexWarnings is set, and otherwise fills a shared dialog
' field and shows it modally. ShowMessage and PromptOption reuse their dialog until it is
' disposed, while both login prompts build a new MessageDialog on every call.
Imports GPConnNet
Imports System.Data.SqlClient
Imports Microsoft.Dexterity
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Class DictionaryAddIn
Implements IDexterityAddIn

#Region "Project_Setup"

    ''' <summary>
    ''' Brings Connection, ReportConnection, AuxConnection and FourthConnection into line with
    ''' DatabaseName. It either leaves all four open on that database or rebuilds all four. It
    ''' returns nothing and reports failure only through an optional message box, so callers that
    ''' need a live link should check the connections' State afterwards.
    ''' </summary>
    Friend Shared Sub EnsureConnected(Optional ByVal displaySqlError As Boolean = False)

        Try

            Dim companyDb As String
            ' The name is trimmed here, and each connection's Database is trimmed below, so
            ' padding on either side never forces a reconnect. For example, " ABC " and "ABC"
            ' compare equal.
            companyDb = DatabaseName.Trim()

            'Initialize the connections
            If Connection Is Nothing Then
                ' Each shared field is created lazily so that the Database and State reads below
                ' never touch Nothing.
                Connection = New SqlClient.SqlConnection
            End If

            If ReportConnection Is Nothing Then

                ReportConnection = New SqlClient.SqlConnection
            End If

            If AuxConnection Is Nothing Then

                AuxConnection = New SqlClient.SqlConnection
            End If

            If FourthConnection Is Nothing Then

                FourthConnection = New SqlClient.SqlConnection
            End If


            ' A mismatch on any one connection closes every open connection. That guarantees the
            ' all-open test below fails, and the full rebuild runs. For example, if only
            ' AuxConnection is on another database, all four get closed and are rebuilt.
            If Connection.Database.Trim <> companyDb Or _
                ReportConnection.Database.Trim <> companyDb Or _
                AuxConnection.Database.Trim <> companyDb Or _
                FourthConnection.Database.Trim <> companyDb Then

                If Connection.State = ConnectionState.Open Then Connection.Close()
                If ReportConnection.State = ConnectionState.Open Then ReportConnection.Close()
                If AuxConnection.State = ConnectionState.Open Then AuxConnection.Close()
                If FourthConnection.State = ConnectionState.Open Then FourthConnection.Close()

            End If


            ' Connections on a different database were closed above, so four open connections here
            ' must already be on companyDb, and nothing needs doing.
            If Connection.State = ConnectionState.Open And
                ReportConnection.State = ConnectionState.Open And
                AuxConnection.State = ConnectionState.Open And
                FourthConnection.State = ConnectionState.Open Then

                Exit Sub
            End If

            ' With no company database there is nothing to connect to. The connections stay as the
            ' steps above left them, possibly closed.
            If companyDb = "" Then

                Exit Sub


            End If

            ' GPConnection.Startup runs before an instance is created and initialised with two
            ' string-table values. The Startup result is overwritten by Init and is not checked.
            Dim result As Integer = GPConnection.Startup()
            Dim gpConn As New GPConnection
            result = gpConn.Init(StringTable.ReadString(114905), StringTable.ReadString(114920))

            ' All four objects are disposed and replaced, including any that were still open and
            ' correct. Each login therefore starts from a fresh SqlConnection before its
            ' connection string is set.
            Connection.Dispose()
            Connection = Nothing
            Connection = New SqlClient.SqlConnection

            ReportConnection.Dispose()
            ReportConnection = Nothing
            ReportConnection = New SqlClient.SqlConnection

            AuxConnection.Dispose()
            AuxConnection = Nothing
            AuxConnection = New SqlClient.SqlConnection

            FourthConnection.Dispose()
            FourthConnection = Nothing
            FourthConnection = New SqlClient.SqlConnection

            ' All four connections get the same connection string: a string-table prefix, then
            ' companyDb, then a string-table suffix.
            Connection.ConnectionString = StringTable.ReadString(114997) & companyDb & StringTable.ReadString(115016)
            ReportConnection.ConnectionString = StringTable.ReadString(114997) & companyDb & StringTable.ReadString(115016)
            AuxConnection.ConnectionString = StringTable.ReadString(114997) & companyDb & StringTable.ReadString(115016)
            FourthConnection.ConnectionString = StringTable.ReadString(114997) & companyDb & StringTable.ReadString(115016)

            ' Each connection is logged in separately with the same shared ServerName, ClientName
            ' and Password. A failure on one throws and stops the later ones.
            gpConn.Connect(Connection, ServerName, ClientName, Password)

            gpConn.Connect(ReportConnection, ServerName, ClientName, Password)

            gpConn.Connect(AuxConnection, ServerName, ClientName, Password)

            gpConn.Connect(FourthConnection, ServerName, ClientName, Password)


            If (gpConn.ReturnCode And GPConnection.ReturnCodeFlags.SuccessfulLogin) = GPConnection.ReturnCodeFlags.SuccessfulLogin Then

                result = result

            Else

                result = result

            End If

        Catch sqlEx As SqlException
            ' SQL errors are shown only when ShowErrorMessages is set or the caller passed
            ' displaySqlError; otherwise they are dropped silently.
            If ShowErrorMessages Or displaySqlError Then
                MessageBox.Show(StringTable.ReadString(115182) & sqlEx.Message, StringTable.ReadString(115249), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Any other failure follows the same visibility rule, with a different message prefix
            ' but the same caption.
            If ShowErrorMessages Or displaySqlError Then
                Dim answer As System.Windows.Forms.DialogResult = MessageBox.Show(StringTable.ReadString(115310) & ex.Message, StringTable.ReadString(115249), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Returns True on every path, because the assignment comes first and the Catch block does not
    ''' change it; callers cannot use the value to detect failure.
    ''' </summary>
    Friend Shared Function ShowMessage( _
        ByVal messageText As String, _
        ByVal caption As String, _
        Optional ByVal unusedOption As Integer = 0, _
        Optional ByVal unusedMode As Integer = 0, _
        Optional ByVal details As String = "", _
        Optional ByVal severityColor As Color = Nothing, _
        Optional ByVal sizeMode As String = "Normal") As Boolean

        Try

            ShowMessage = True

            If UseDexWarnings Then
                ' In this mode the text is caption, a string-table separator, then messageText;
                ' details, severityColor and sizeMode have no effect.
                Dim warningShown As Boolean = Dynamics.Forms.SyVisualStudioHelper.Functions.DexWarning.Invoke(caption & StringTable.ReadString(92492) & messageText)
            Else

                ' The dialog is kept in a shared field and reused across calls, and is recreated
                ' only when missing or disposed.
                If MessageDialog Is Nothing Then

                    MessageDialog = New MessageDialog2

                End If

                If MessageDialog.IsDisposed Then

                    MessageDialog = New MessageDialog2

                End If

                ' Color is a structure, so an omitted argument equals Nothing here and maps to
                ' Transparent rather than to an empty colour.
                If severityColor = Nothing Then
                    MessageDialog.SeverityColor = Color.Transparent

                Else
                    MessageDialog.SeverityColor = severityColor

                End If


                ' Only the two string-table size values change the dialog's dimensions. Because
                ' the dialog is reused, any other sizeMode keeps whatever size an earlier call
                ' set.
                If sizeMode = StringTable.ReadString(115369) Then
                    MessageDialog.Height = 240
                End If


                If sizeMode = StringTable.ReadString(115380) Then
                    MessageDialog.Height = 650
                    MessageDialog.Width = 650
                End If

                MessageDialog.Details = details
                MessageDialog.MessageText = messageText
                MessageDialog.Summary = caption
                ' The DialogResult is discarded and has no effect on the return value.
                Dim result As System.Windows.Forms.DialogResult = MessageDialog.ShowDialog()

            End If

        Catch ex As Exception
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Shows the template options form and returns the choice the form stored, or 0 when
    ''' UseDexWarnings is on and no form is shown.
    ''' </summary>
    Private Shared Function PromptOption( _
        ByVal messageText As String, _
        ByVal caption As String, _
        Optional ByVal showUpdate As Integer = 0, _
        Optional ByVal unusedOption As Integer = 0, _
        Optional ByVal unusedMode As Integer = 0) As Integer


        Dim choice As Integer = 0

        If UseDexWarnings Then
            ' Only a fixed string-table warning is shown; messageText and caption are not passed
            ' on, and choice stays 0.
            Dynamics.Forms.SyVisualStudioHelper.Functions.DexWarning.Invoke(StringTable.ReadString(115391))

        Else

            If OptionDialog Is Nothing Then

                OptionDialog = New TemplateOptionsForm

            End If

            If OptionDialog.IsDisposed Then

                OptionDialog = New TemplateOptionsForm

            End If

            ' Only the value 1 shows the update option; 0, 2 or any other value hides it. The form
            ' is reused, so the flag must be set on every call.
            If showUpdate = 1 Then
                OptionDialog._showUpdateOption = True
            Else
                OptionDialog._showUpdateOption = False
            End If

            Dim dialogResult As System.Windows.Forms.DialogResult = OptionDialog.ShowDialog()
            ' The result comes from the form's _choice field after it closes, not from the
            ' DialogResult.
            choice = OptionDialog._choice

        End If

        PromptOption = choice


    End Function

    ''' <summary>
    ''' Returns the DialogResult of a freshly built MessageDialog as an Integer. It returns -1 when
    ''' UseDexWarnings routes the text to DexWarning, or when an exception occurs before ShowDialog
    ''' returns.
    ''' </summary>
    Friend Shared Function PromptLogin( _
        ByVal messageText As String, _
        ByVal caption As String, _
        Optional ByVal loginPassword As String = "", _
        Optional ByVal buttonMode As Integer = 0, _
        Optional ByVal unusedMode As Integer = 0, _
        Optional ByVal extraNote As String = "", _
        Optional ByVal accentColor As Color = Nothing, _
        Optional ByVal sizeMode As String = "Normal", _
        Optional ByVal copyHeading As String = "", _
          Optional ByVal overMessage As String = "", _
            Optional ByVal copyFooter As String = "") As Integer


        Dim result As Integer
        Dim stepNo As Integer

        Try
            ' stepNo records how far the setup got, so the error box can name the failing step.
            stepNo = 0
            result = -1

            If UseDexWarnings Then
                Dynamics.Forms.SyVisualStudioHelper.Functions.DexWarning.Invoke(caption & StringTable.ReadString(92492) & messageText)
                stepNo = 1
            Else

                stepNo = 2

                ' An existing dialog is disposed and replaced so that no field or typed text from
                ' an earlier login survives into this one.
                If LoginDialog Is Nothing Then
                    LoginDialog = New MessageDialog
                Else
                    stepNo = 3
                    LoginDialog.Dispose()
                    LoginDialog = Nothing
                    LoginDialog = New MessageDialog

                End If

                stepNo = 4
                If LoginDialog.IsDisposed Then

                    LoginDialog = New MessageDialog

                End If


                stepNo = 5
                If accentColor = Nothing Then
                    LoginDialog.AccentColor = Color.Transparent
                Else
                    stepNo = 6
                    LoginDialog.AccentColor = accentColor
                End If


                stepNo = 7
                If sizeMode = StringTable.ReadString(115369) Then
                    LoginDialog.Height = 240
                End If


                If sizeMode = StringTable.ReadString(115380) Then
                    LoginDialog.Height = 650
                    LoginDialog.Width = 650
                End If

                stepNo = 8
                LoginDialog.ExtraNote = extraNote


                stepNo = 9
                LoginDialog.MessageContent = messageText

                stepNo = 10
                LoginDialog.HeaderText = caption

                stepNo = 11
                LoginDialog.ButtonMode = buttonMode

                stepNo = 12
                LoginDialog.Password = loginPassword

                stepNo = 13
                ' Password receives loginPassword, while the visible text box is always cleared,
                ' so the user starts with an empty entry.
                LoginDialog.txtPassword.Text = ""

                stepNo = 14
                LoginDialog.CopyHeading = copyHeading
                LoginDialog.OverMessage = overMessage
                LoginDialog.CopyFooter = copyFooter

                result = LoginDialog.ShowDialog()

            End If


        Catch ex As Exception

            ' The message is the exception text, a string-table label, the step number, then
            ' another string-table value. For example, a failure while setting HeaderText reports
            ' step 10; result stays -1.
            MessageBox.Show(ex.Message & StringTable.ReadString(115512) & stepNo.ToString & StringTable.ReadString(12139), StringTable.ReadString(115523))
        End Try

        Return result


    End Function

    ''' <summary>
    ''' Same flow as PromptLogin without OverMessage and CopyFooter. When UseDexWarnings is set it
    ''' shows nothing at all.
    ''' </summary>
    Friend Shared Function PromptLoginBasic( _
         ByVal messageText As String, _
         ByVal caption As String, _
         Optional ByVal loginPassword As String = "", _
         Optional ByVal buttonMode As Integer = 0, _
         Optional ByVal unusedMode As Integer = 0, _
         Optional ByVal extraNote As String = "", _
         Optional ByVal accentColor As Color = Nothing, _
         Optional ByVal sizeMode As String = "Normal", _
         Optional ByVal copyHeading As String = "") As Integer

        Dim result As Integer
        Dim stepNo As Integer

        Try
            stepNo = 0
            result = -1

            If UseDexWarnings Then
                ' No DexWarning call is made in this mode, so the caller receives -1 with no
                ' prompt shown.
                stepNo = 1


            Else

                stepNo = 2

                If LoginDialog Is Nothing Then
                    LoginDialog = New MessageDialog
                Else
                    stepNo = 3
                    LoginDialog.Dispose()
                    LoginDialog = Nothing
                    LoginDialog = New MessageDialog
                End If

                stepNo = 4
                If LoginDialog.IsDisposed Then
                    LoginDialog = New MessageDialog
                End If


                stepNo = 5
                If accentColor = Nothing Then
                    LoginDialog.AccentColor = Color.Transparent
                Else
                    stepNo = 6
                    LoginDialog.AccentColor = accentColor
                End If


                stepNo = 7
                If sizeMode = StringTable.ReadString(115369) Then
                    LoginDialog.Height = 240
                End If


                If sizeMode = StringTable.ReadString(115380) Then
                    LoginDialog.Height = 650
                    LoginDialog.Width = 650
                End If

                stepNo = 8
                LoginDialog.ExtraNote = extraNote


                stepNo = 9
                LoginDialog.MessageContent = messageText

                stepNo = 10
                LoginDialog.HeaderText = caption

                stepNo = 11
                LoginDialog.ButtonMode = buttonMode

                stepNo = 12
                LoginDialog.Password = loginPassword

                stepNo = 13
                LoginDialog.txtPassword.Text = ""

                stepNo = 14
                LoginDialog.CopyHeading = copyHeading

                ' The returned DialogResult is converted to Integer; callers compare it with the
                ' DialogResult values.
                result = LoginDialog.ShowDialog()

            End If

        Catch ex As Exception

            ' Same step-numbered error report as PromptLogin; the function still returns, with -1
            ' unless ShowDialog had completed.
            MessageBox.Show(ex.Message & StringTable.ReadString(115512) & stepNo.ToString & StringTable.ReadString(12139), StringTable.ReadString(115523))
        End Try

        Return result


    End Function

End Class
End Namespace
