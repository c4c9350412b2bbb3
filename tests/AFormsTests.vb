Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms

''' <summary>
''' The company database the A add-in connects to through the host's settings (HostSettings.xml:
''' SqlServer, SqlPort): the database server stand-in is started on that port unless one already
''' listens there. One server serves every class of the collection below: a server stopped and started
''' again between classes would leave the add-in's shared connections (and their pool) on the stopped one.
''' </summary>
Public Class AFormsDatabaseFixture
    Implements IDisposable

    Private ReadOnly _server As Process

    Public Sub New()
        Dim port As Integer = CInt(Microsoft.Dexterity.Bridge.HostSettings.Value("SqlPort"))
        If Not Listening(port) Then _server = StartServer(port)
        ' A connection tried while no server listened (an earlier test of the add-in) leaves its pool
        ' failing every open on that connection string for a while: the pools start afresh.
        SqlClient.SqlConnection.ClearAllPools()
        ' The add-in starts as the host starts it, before any of its forms opens. If it fails, no fixture is
        ' made and nothing disposes it: the server is stopped here, so that no later run finds it orphaned.
        Try
            StartAddIn()
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' A method of its own: Mono initialises the add-in's class (which fails without a display) when a
    ''' method that names it is compiled, before that method's Try.
    ''' </summary>
    Private Shared Sub StartAddIn()
        Dim addIn As Microsoft.Dexterity.Bridge.IDexterityAddIn = New A.CO_advTitaniumGP_TitaniumGP()
        addIn.Initialize()
    End Sub

    Private Shared Function StartServer(ByVal port As Integer) As Process
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Dim exe As String = ""
        While dir IsNot Nothing AndAlso Not File.Exists(exe)
            exe = Path.Combine(dir.FullName, "stubs", "SqlServer", "bin", "Debug", "net48", "SqlServer.exe")
            dir = dir.Parent
        End While
        Dim data As String = Path.Combine(Path.GetTempPath(), "aforms-tests-" & Guid.NewGuid().ToString("N"))
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & port & " """ & data & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Dim server As Process = Process.Start(info)
        server.BeginOutputReadLine()
        server.BeginErrorReadLine()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        While Not Listening(port)
            If DateTime.Now > deadline OrElse server.HasExited Then Throw New InvalidOperationException("the database server stand-in did not start on port " & port)
            Threading.Thread.Sleep(200)
        End While
        Return server
    End Function

    Private Shared Function Listening(ByVal port As Integer) As Boolean
        Try
            Using c As New TcpClient()
                c.Connect(IPAddress.Loopback, port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If _server IsNot Nothing AndAlso Not _server.HasExited Then
            _server.Kill()
            _server.WaitForExit()
        End If
    End Sub
End Class

''' <summary>The tests that run the add-in on the host's company database, with one server for all of them.</summary>
<CollectionDefinition("A add-in on the host's database")>
Public Class AFormsDatabaseCollection
    Implements ICollectionFixture(Of AFormsDatabaseFixture)
End Class

''' <summary>
''' A's Control Desk: its load fills the switch list and the trees from the saved configuration, and
''' its Start button for the password reset stays behind the licensed feature.
''' </summary>
<Collection("A add-in on the host's database")>
Public Class AFormsTests

    Public Sub New(ByVal db As AFormsDatabaseFixture)
    End Sub

    ''' <summary>
    ''' Runs a form's code on a thread of its own, as the host runs its windows; a dialog that waits
    ''' for a person fails the test instead of holding it.
    ''' </summary>
    Friend Shared Sub OnWindowThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              body()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not t.Join(TimeSpan.FromSeconds(90)) Then Throw New TimeoutException("the form waited on a dialog")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    <Fact>
    Public Sub ControlDeskLoadFillsItsSwitchesAndTreesFromTheSavedConfiguration()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        OnWindowThread(Sub()
                           A.CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("TGP_COPYEMAILS", "", "", "desk@example.test", True)
                           A.CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("156197", "", "", "TRUE", True)
                           Using desk As New A.CO_advTitaniumGP_frmControlDesk
                               desk.Show()
                               Assert.Equal("desk@example.test", desk.CO_txtCopyRecipients.Text)
                               Assert.True(desk.CO_chkPerformUpdate.Checked)
                               Assert.True(desk.CO_txtNewDLLLocation.Enabled)
                               For Each key As String In {"5", "6", "TGPOVERIDESPOTRANSFERQTY", "3365375", "DYNAMICSRMC", "3365574", "CO_PasswordReset", "CO_RemoteControl"}
                                   Assert.NotNull(desk.CO_lvConfig.Items(key))
                               Next
                               Assert.Equal(48, desk.CO_tvCopyPaste.Nodes.Count)
                               Assert.Equal("Titanium GP", desk.CO_tvFormConfig.Nodes(0).Text)
                               desk.Hide()
                           End Using
                       End Sub)
    End Sub

    ''' <summary>Copy on Item Transaction Entry gives the grid the document's lines and offset lines, each with the document's number.</summary>
    <Fact>
    Public Sub CopyOnItemTransactionEntryGivesTheGridTheDocumentsLines()
        Using c = AMenuItems.Open(), cmd As New SqlClient.SqlCommand("CREATE TABLE INVENTORYITEMSXML (CursorID varchar(30), TransferNo varchar(30), ITEMNMBR varchar(30), ITEMDESC varchar(100), TRXLOCTNCODE varchar(10), UOFM varchar(10), QTY numeric(19, 5)); " &
                                                                 "CREATE TABLE INVENTORYITEMSOFFSETXML (CursorID varchar(30), TransferNo varchar(30), ITEMNMBR varchar(30), ITEMDESC varchar(100), TRXLOCTNCODE varchar(10), UOFM varchar(10), QTY numeric(19, 5)); " &
                                                                 "CREATE TABLE InventoryTransferXML (CursorID varchar(30), TransferNo varchar(30), DOCID varchar(30), ITEMNMBR varchar(30), ITEMDESC varchar(100), FROMSITE varchar(10), TOSITE varchar(10)); " &
                                                                 "INSERT INTO INVENTORYITEMSXML VALUES ('1', 'IADJ3001', '100XLG', 'Green Phone', 'WAREHOUSE', 'Each', 2); " &
                                                                 "INSERT INTO INVENTORYITEMSOFFSETXML VALUES ('1', 'IADJ3001', '128 SDRAM', 'Memory', 'NORTH', 'Each', -2)", c)
            cmd.ExecuteNonQuery()
        End Using
        Dim window = A.CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow
        Try
            window.IvDocumentType.Value = 1
            window.IvDocumentNumber.Value = "IADJ3001"
            AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmInvTran, "Copy")
            ' (the rows the grid is given: Mono's grid makes no columns for data its binding source gets after binding)
            Dim lines = DirectCast(DirectCast(A.CO_advTitaniumGP_TitaniumGP.CO_fGrid.CO_dGrid.DataSource, BindingSource).DataSource, Data.DataTable)

            Assert.Equal({"IADJ3001 100XLG", "IADJ3001 128 SDRAM"}, lines.Rows.Cast(Of Data.DataRow)().Select(Function(r) r(0) & " " & r("ITEMNMBR")).OrderBy(Function(l) l).ToArray())
        Finally
            window.IvDocumentType.Clear()
            window.IvDocumentNumber.Clear()
            If A.CO_advTitaniumGP_TitaniumGP.CO_fGrid IsNot Nothing AndAlso Not A.CO_advTitaniumGP_TitaniumGP.CO_fGrid.IsDisposed Then A.CO_advTitaniumGP_TitaniumGP.CO_fGrid.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub StartPasswordResetTurnsTheResetOnOnlyWhenTheFeatureIsLicensed()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPPasswordReset = False
        A.CO_advTitaniumGP_TitaniumGP.CO_EnabledPasswordReset = False
        OnWindowThread(Sub()
                           Using desk As New A.CO_advTitaniumGP_frmControlDesk
                               desk.Show()
                               desk.CO_pnlHome.Visible = False
                               desk.CO_pnlPasswordReset.Visible = True

                               desk.CO_btnStartPasswordReset.PerformClick()
                               Assert.False(A.CO_advTitaniumGP_TitaniumGP.CO_EnabledPasswordReset)
                               Assert.False(desk.CO_lvConfig.Items("CO_PasswordReset").Checked)

                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPPasswordReset = True
                               desk.CO_btnStartPasswordReset.PerformClick()
                               Assert.True(A.CO_advTitaniumGP_TitaniumGP.CO_EnabledPasswordReset)
                               Assert.True(desk.CO_lvConfig.Items("CO_PasswordReset").Checked)
                               desk.Hide()
                           End Using
                       End Sub)
        A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPPasswordReset = False
        A.CO_advTitaniumGP_TitaniumGP.CO_EnabledPasswordReset = False
    End Sub

    <Fact>
    Public Sub CheckConfigGivesTheStoredValueOrTheDefaultWhateverItsFifthArgument()
        OnWindowThread(Sub()
                           A.CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("CO_LimitTo", "SYS00500", "", "12", True)
                           Assert.Equal("12", A.CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_LimitTo", "SYS00500", "", "", False, False))
                           Assert.Equal("12", A.CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_LimitTo", "SYS00500", "", "", True, False))
                           Assert.Equal("30", A.CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_NeverSaved", "SYS00500", "", "30", False, False))
                       End Sub)
    End Sub

    ''' <summary>A note saved in its window shows again, with its key, when the window opens on its record.</summary>
    <Fact>
    Public Sub OneNoteShowsTheSavedNoteWhenOpenedOnItsRecord()
        OnWindowThread(Sub()
                           A.CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
                           Dim conn = A.CO_advTitaniumGP_TitaniumGP.CO_sConn
                           Using note As New A.CO_advTitaniumGP_frmOneNote With {.CO_sConn = conn, .CO_KeyID = "CustomerNumber:AARONFIT0001", .CO_sUser = "sa"}
                               note.Show()
                               note.CO_txtNotes.Text = "Call before shipping"
                               note.CO_tsSave.PerformClick()
                           End Using
                           Dim id As Integer
                           Using cmd As New SqlClient.SqlCommand("SELECT MAX(RECORD_ID) FROM CO_CUSTMNTS_Notes_Header", conn)
                               id = CInt(cmd.ExecuteScalar())
                           End Using
                           Using note As New A.CO_advTitaniumGP_frmOneNote With {.CO_sConn = conn, .CO_Record = id}
                               note.Show()
                               Assert.Equal("Call before shipping", note.CO_txtNotes.Text)
                               Assert.Equal("CustomerNumber:AARONFIT0001", note.CO_txtKey.Text)
                           End Using
                       End Sub)
    End Sub

    ''' <summary>The list lookup's Search All Grid finds a listed code: Find moves to its row.</summary>
    <Fact>
    Public Sub ListLookupSearchAllGridFindsTheCode()
        OnWindowThread(Sub()
                           A.CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
                           Using cmd As New SqlClient.SqlCommand("CREATE TABLE TGPLIST02 (Code char(20) NOT NULL, DESCRIPT nvarchar(60) NULL); INSERT INTO TGPLIST02 VALUES ('BRONZE', 'Bronze'); INSERT INTO TGPLIST02 VALUES ('GOLD', 'Gold')", A.CO_advTitaniumGP_TitaniumGP.CO_sConn)
                               cmd.ExecuteNonQuery()
                           End Using
                           Try
                               Using lookup As New A.CO_advTitaniumGP_frmListLookup With {.CO_lmTable = "TGPLIST02", .CO_SelectedValue1 = ""}
                                   lookup.Show()
                                   lookup.CO_chkSearchAllGrid.Checked = True
                                   lookup.CO_txtFind.Text = "GOLD"
                                   lookup.CO_btnFind.PerformClick()
                                   Assert.Equal(1, lookup.CO_DataGridView1.CurrentCell.RowIndex)
                               End Using
                           Finally
                               Using cmd As New SqlClient.SqlCommand("DROP TABLE TGPLIST02", A.CO_advTitaniumGP_TitaniumGP.CO_sConn)
                                   cmd.ExecuteNonQuery()
                               End Using
                           End Try
                       End Sub)
    End Sub

    ''' <summary>The rich-text editor opened at its normal size shows its text box inside the window.</summary>
    <Fact>
    Public Sub RichTextEditorOpensWithItsBoxInsideTheWindow()
        OnWindowThread(Sub()
                           Using editor As New A.CO_advTitaniumGP_frmRTFEdit
                               editor.Show()
                               Assert.InRange(editor.CO_RichTextBox1.Left, 0, editor.ClientSize.Width)
                               Assert.InRange(editor.CO_RichTextBox1.Right, 1, editor.ClientSize.Width)
                           End Using
                       End Sub)
    End Sub

End Class
