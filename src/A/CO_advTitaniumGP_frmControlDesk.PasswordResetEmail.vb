' Backs several handlers on the control desk form: it generates random passwords, sends an
' encrypted test message to an email web service, toggles menu and tree view display, and installs
' the Remember tables and option rows in the system database. The email test builds a delimited
' text, encrypts it with the shared CO_TripleDesPR provider, Base64-encodes it and posts it
' through a SOAP client. The Remember installer runs its SQL statements in a fixed order on the
' shared connection CO_sConn, reusing one command object. Most handlers catch every exception,
' either ignoring it or showing its message.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports System.Data.SqlClient
Imports System.IO
Imports System.ServiceModel
Imports System.Security.Cryptography

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a 14-character password by drawing each character from a cryptographic random source;
    ''' if anything throws, an empty string is returned instead.
    ''' </summary>
    Private Function CO_PassGen()
        Dim CO_Exception As Exception
        Try
            Dim CO_Validchars As String = "ABCDEFGHKLMNPRSTWXYZabcdefghkmnprstwxyz123456789"
            Dim CO_sb As New System.Text.StringBuilder
            Dim CO_rand As New RNGCryptoServiceProvider
            ' Four bytes are needed so BitConverter.ToUInt32 can read a full 32-bit value on each
            ' pass.
            Dim CO_randBytes(3) As Byte
            Dim CO_index As Integer
            Dim CO_arraysize As Integer
            Dim CO_nextchar As Char

            'you can change the parameters for the random password
            'by changing CO_Validchars and the bounds of the loop
            For CO_index = 0 To 13 Step 1
                'Generates a value between 0 and CO_Validchars.Length - 1.
                CO_rand.GetBytes(CO_randBytes)
                ' Reduces the random 32-bit value to a valid index into CO_Validchars; for
                ' example, a value of 100 gives 100 Mod 48 = 4, which selects "E".
                CO_arraysize = CInt(BitConverter.ToUInt32(CO_randBytes, 0) Mod CUInt(CO_Validchars.Length))

                'Next Letter
                CO_nextchar = CO_Validchars(CO_arraysize)

                CO_sb.Append(CO_nextchar)
            Next
            ' The loop runs 14 times (0 To 13), so Mid with length 14 returns the whole built
            ' string; a longer loop would be truncated here.
            Return Mid(CO_sb.ToString(), 1, 14)
        Catch CO_Exception
            Return ""
        End Try

    End Function

    Private Sub CO_btnTestEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Keeps the quantity box, type list and SQL job button usable only while the clean option is
    ''' checked, so all three are switched on or off together.
    ''' </summary>
    Private Sub CO_chkCleanRemember_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_chkCleanRemember.CheckedChanged
        If CO_chkCleanRemember.Checked Then
            CO_txtCleanQty.Enabled = True
            CO_cmbCleanType.Enabled = True
            CO_btnCleanSQLJob.Enabled = True
        Else
            CO_txtCleanQty.Enabled = False
            CO_cmbCleanType.Enabled = False
            CO_btnCleanSQLJob.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sends a test message for the address in CO_txtTGPPwdResetEmailTest to the email service and
    ''' shows whatever text the service returns, or the exception message if any step fails.
    ''' </summary>
    Private Sub CO_btnTestEmail1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnTestEmail1.Click
        Dim CO_TGPEmailServiceURL As String = "http://mailservice.example/services/TGPEmailFunctions.asmx"
        Try
            Dim CO_basicHttpBind As New System.ServiceModel.BasicHttpBinding
            Dim CO_endPntAdd As EndpointAddress = daltaDex.VendorServiceAddress.For(CO_TGPEmailServiceURL, CO_basicHttpBind)

            ' These binding settings are made before the client is constructed on the next
            ' statements, so the client is created with them.
            CO_basicHttpBind.Name = "CO_advTitaniumGP_EmailFunctionsSoap"
            CO_basicHttpBind.AllowCookies = True
            CO_basicHttpBind.MaxReceivedMessageSize = 65536000
            CO_basicHttpBind.MaxBufferSize = 65536000
            CO_basicHttpBind.MaxBufferPoolSize = 65536000
            CO_basicHttpBind.Security.Mode = BasicHttpSecurityMode.None
            CO_basicHttpBind.ReaderQuotas.MaxDepth = 65536000
            CO_basicHttpBind.ReaderQuotas.MaxArrayLength = 65536000
            CO_basicHttpBind.ReaderQuotas.MaxStringContentLength = 65536000

            Dim proxyx = New CO_advTitaniumGP_EmailFunctionsSoapClient(CO_basicHttpBind, CO_endPntAdd)
            Dim email_message As String = ""

            ' Fields are separated by Chr(3); the account number follows "TGP Account=" with no
            ' separator, so the first field reads like "TGP Account=12345".
            email_message = email_message & "TGP Account=" 'TGPACCT
            email_message = email_message & CO_advTitaniumGP_TitaniumGP.CO_TGPAccountNumber.Trim & Chr(3)
            email_message = email_message & CO_txtTGPPwdResetEmailTest.Text & Chr(3)
            ' Empty fields keep later values at fixed positions in the Chr(3)-delimited layout.
            email_message = email_message & Chr(3) 'DBSVR
            email_message = email_message & Chr(3) 'INSTANCE

            email_message = email_message & Dynamics.Globals.UserName.Value.Trim & Chr(3)
            ' Adds two empty fields, then the machine's host name and the current local time as
            ' text, each ending with Chr(3).
            email_message = email_message & Chr(3) & Chr(3) & System.Net.Dns.GetHostName.Trim & Chr(3) & System.DateTime.Now.ToString & Chr(3)
            email_message = email_message & Chr(3)
            email_message = email_message & Chr(3)
            email_message = email_message & ""

            Dim CO_ServiceInstructions As String = CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction("REQ1", CO_txtTGPPwdResetEmailTest.Text, email_message)

            Dim CO_ToEncrypt() As Byte

            ' The text is encoded as UTF-16 (Encoding.Unicode) before encryption, so the receiving
            ' side must decode it with the same encoding.
            CO_ToEncrypt = System.Text.Encoding.Unicode.GetBytes(email_message)
            Dim CO_Mstream As New System.IO.MemoryStream
            ' The CryptoStream encrypts into CO_Mstream using the encryptor from the shared
            ' CO_TripleDesPR provider.
            Dim CO_InStream As CryptoStream = New CryptoStream(CO_Mstream, CO_TripleDesPR.CreateEncryptor, _
                                                              CryptoStreamMode.Write)

            'now write the final message to the new encrypted stream
            CO_InStream.Write(CO_ToEncrypt, 0, CO_ToEncrypt.Length)
            ' FlushFinalBlock writes the padded last block; without it the memory stream would
            ' hold incomplete ciphertext.
            CO_InStream.FlushFinalBlock()

            ' Base64 turns the encrypted bytes into text that can be passed as a string parameter
            ' to the SOAP call.
            email_message = Convert.ToBase64String(CO_Mstream.ToArray)

            Dim returnmsg As String = proxyx.CO_TestEmail("CO_advTitaniumGP", email_message)

            Dim d = MessageBox.Show(returnmsg, "TGP Email Service")
        Catch ex As Exception
            Dim d = MessageBox.Show(ex.Message, "TGP Email Service - Error")
        End Try
    End Sub

    ''' <summary>
    ''' Hides the shared menu item while the box is checked and shows it when unchecked, checking
    ''' first that the item exists; focus then returns to this form, and any exception is ignored.
    ''' </summary>
    Private Sub CO_chkHideCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_chkHideCheckBox.CheckedChanged
        Try
            If CO_chkHideCheckBox.Checked Then
                If CO_advTitaniumGP_TitaniumGP.CO_tn_MenuCode Is Nothing = False Then
                    CO_advTitaniumGP_TitaniumGP.CO_tn_MenuCode.Visible = False
                End If
            Else
                If CO_advTitaniumGP_TitaniumGP.CO_tn_MenuCode Is Nothing = False Then
                    CO_advTitaniumGP_TitaniumGP.CO_tn_MenuCode.Visible = True
                End If
            End If
            Dim d As Boolean
            d = Me.Focus
        Catch CO_Exception As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Finds the tree view by control name inside CO_advPnlRemember; if it is missing or cannot be
    ''' expanded, the exception is swallowed and nothing happens.
    ''' </summary>
    Private Sub CO_btnExpandAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnExpandAll.Click
        Dim CO_advTSTreeView As daltaDex.advTSTreeView
        Try
            CO_advTSTreeView = CO_advPnlRemember.Controls("CO_advTitaniumGP_AdvancedTreeView")

            CO_advTSTreeView.ExpandAll()
        Catch CO_Exception As Exception
            Return
        End Try
    End Sub

    Private Sub CO_btnCollapseAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnCollapseAll.Click
        Dim CO_advTSTreeView As daltaDex.advTSTreeView
        Try
            CO_advTSTreeView = CO_advPnlRemember.Controls("CO_advTitaniumGP_AdvancedTreeView")
            CO_advTSTreeView.CollapseAll()
            ' After collapsing everything, the first node is expanded again so its direct children
            ' stay visible; if the tree has no nodes, this throws and the handler just returns.
            CO_advTSTreeView.Nodes.Item(0).Expand()
        Catch CO_Exception As Exception
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Installs the Remember feature only when CO_IsSysAdmin is true; otherwise it shows a message
    ''' and changes nothing.
    ''' </summary>
    Private Sub CO_btnEnableRemember_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnEnableRemember.Click
        Dim CO_sSQL As String
        Dim CO_Exception As Exception
        Dim CO_cmd As New SqlClient.SqlCommand

        If CO_IsSysAdmin = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Your login does not have sysadmin rights. You will not be able to install these procedures. Please contact your System Administrator.", "TitaniumGP Installer", CO_msgVB.vbCritical, CO_msgVB.vbOKOnly, , , ":\Titanium.ini")
        Else
            ' Every statement runs as its own command with no transaction, so a failure stops the
            ' remaining steps while earlier ones stay applied; the tree view is enabled only if
            ' all steps succeed.
            Try
                CO_sSQL = "select * from information_schema.columns where column_name='ID'"

                CO_cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_cmd.CommandType = CommandType.Text
                CO_cmd.CommandText = CO_sSQL
                CO_cmd.ExecuteNonQuery()

                ' Adds a GUID column ID to smOptions, filled by newid(); if the column already
                ' exists this statement fails and none of the later steps run.
                CO_sSQL = String.Concat("ALTER TABLE [", CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase, "].dbo.smOptions add [ID] [uniqueidentifier] NOT NULL DEFAULT (newid())")

                CO_cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_cmd.CommandType = CommandType.Text
                CO_cmd.CommandText = CO_sSQL
                CO_cmd.ExecuteNonQuery()

                CO_sSQL = "SELECT * FROM sysobjects WHERE name='CO_TGPTreeViewClean' AND type='U'"

                CO_cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_cmd.CommandType = CommandType.Text
                CO_cmd.CommandText = CO_sSQL
                CO_cmd.ExecuteNonQuery()

                ' Creates the cleanup settings table with one row per database name, made unique
                ' by the primary key added next.
                CO_sSQL = "CREATE TABLE [" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "].[dbo].[CO_TGPTreeViewClean](" & _
                "[CO_DBName] [varchar](100) COLLATE SQL_Latin1_General_CP1_CI_AS NOT NULL," & _
                "[CO_lastrun] [datetime] NULL," & _
                "[CO_CleanQty] [int] NULL," & _
                "[CO_CleanType] [Varchar](25) NULL" & _
                ")"

                CO_cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_cmd.CommandType = CommandType.Text
                CO_cmd.CommandText = CO_sSQL
                CO_cmd.ExecuteNonQuery()

                CO_sSQL = "ALTER TABLE [" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "].[dbo].[CO_TGPTreeViewClean] ADD CONSTRAINT [PK_CO_TGPTreeViewClean] PRIMARY KEY CLUSTERED " & _
                "([CO_DBName] ASC)" & _
                "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY];"

                CO_cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_cmd.CommandType = CommandType.Text
                CO_cmd.CommandText = CO_sSQL
                CO_cmd.ExecuteNonQuery()

                'Installing insert into TGPTreeView
                CO_sSQL = "Insert into [" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "].dbo.smoptions (CO_ID, options_owner, options_name, options_value) " & _
                          "Values (NEWID(), @CO_Owner,'TGPRememberNode',''); " & _
                          "Insert into [" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "].dbo.smoptions(CO_ID, options_owner, options_name, options_value) " & _
                          "Values (NEWID(),@CO_Owner,'TGPRememberTables',''); " & _
                          "Insert into [" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "].dbo.smoptions(CO_ID, options_owner, options_name, options_value) " & _
                          "Values (NEWID(),@CO_Owner,'THEMATCHSTRING',@CO_InterId); "
                CO_cmd.Parameters.AddWithValue("@CO_Owner", CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase)
                CO_cmd.Parameters.AddWithValue("@CO_InterId", Dynamics.Globals.IntercompanyId.Value.ToString)

                CO_cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_cmd.CommandType = CommandType.Text
                CO_cmd.CommandText = CO_sSQL
                CO_cmd.ExecuteNonQuery()
                ' The command object is reused, so its parameters are cleared here so later
                ' statements do not carry them.
                CO_cmd.Parameters.Clear()

                ' Adds one TGPSYSTEMDB row per user, named by the user's ID with hyphens removed
                ' (a 36-character GUID string becomes 32 characters), with value 0; users whose
                ' [user] value is already an option name are skipped.
                CO_sSQL = String.Concat("insert into [", CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase, "].dbo.smOptions(CO_ID, options_owner, options_name, options_value)  " & _
                            "Select " & _
                            "ID as 'CO_ID' , 'TGPSYSTEMDB' , " & _
                            "replace(convert(varchar(50),ID),'-','') as name, 0 as 'value' " & _
                            "from [" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "].dbo.SMUSERTABLE " & _
                            "where [user] not in (select [options_name] " & _
                            "FROM [", CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase, "].dbo.smOptions WHERE options_owner like 'TGPSYSTEMDB')")

                CO_cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_cmd.CommandType = CommandType.Text
                CO_cmd.CommandText = CO_sSQL
                CO_cmd.ExecuteNonQuery()

                ' Seeds a single cleanup row for DB_NAME(), the connection's current database,
                ' only while the table is empty, so running it again adds no second row.
                CO_sSQL = String.Concat("IF NOT EXISTS (SELECT * FROM [", CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase, "].dbo.CO_TGPTreeViewClean) INSERT INTO [", CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase, "].dbo.CO_TGPTreeViewClean (CO_DBName, CO_lastrun, CO_CleanQty, CO_CleanType) VALUES (DB_NAME(), NULL, 0, '')")

                CO_cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_cmd.CommandType = CommandType.Text
                CO_cmd.CommandText = CO_sSQL
                CO_cmd.ExecuteNonQuery()

                CO_tvRememberTables.Enabled = True
            Catch CO_Exception
                ' Any failure in the sequence is reported with the exception text appended to a
                ' fixed explanation.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Unable to enable Remember (smOptions). Advanced Security does not compile features into the resource file if they are disabled. Because SmartList is disabled, no messag will be displayed in the SmartList window about the product not being installed. You must enter your Name/Login, Partner ID/Code and License Key to enable. Please contact your Partner or Customer Support for this information.  Error: " & CO_Exception.Message, "TitaniumGP Installer", CO_msgVB.vbInformation, CO_msgVB.vbOKOnly, , , ":\Titanium.ini")
            End Try

        End If
    End Sub
End Class
End Namespace
