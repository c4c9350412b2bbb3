Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms

''' <summary>Starts the database server stand-in (stubs/SqlServer) as its own process on a free loopback port.</summary>
Public Class SqlServerFixture
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly DataFolder As String
    Private _server As Process

    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        DataFolder = Path.Combine(Path.GetTempPath(), "sqlserver-tests-" & Guid.NewGuid().ToString("N"))
        Start()
    End Sub

    Private Shared Function ServerExe() As String
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While dir IsNot Nothing
            Dim exe As String = Path.Combine(dir.FullName, "stubs", "SqlServer", "bin", "Debug", "net48", "SqlServer.exe")
            If File.Exists(exe) Then Return exe
            dir = dir.Parent
        End While
        Throw New FileNotFoundException("stubs/SqlServer/bin/Debug/net48/SqlServer.exe is not built")
    End Function

    Public Sub Start()
        Dim info As New ProcessStartInfo("mono", """" & ServerExe() & """ " & Port & " """ & DataFolder & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        _server = Process.Start(info)
        ' The server's lines (its log of failed statements) are read and dropped, so its pipes never fill.
        _server.BeginOutputReadLine()
        _server.BeginErrorReadLine()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do
            Try
                Using c As New TcpClient()
                    c.Connect(IPAddress.Loopback, Port)
                    Exit Do
                End Using
            Catch ex As SocketException
                If DateTime.Now > deadline OrElse _server.HasExited Then Throw
                Threading.Thread.Sleep(200)
            End Try
        Loop
    End Sub

    Public Sub [Stop]()
        If _server IsNot Nothing AndAlso Not _server.HasExited Then
            _server.Kill()
            _server.WaitForExit()
        End If
        _server = Nothing
    End Sub

    Public Function Open(database As String) As SqlConnection
        Dim c As New SqlConnection("Data Source=127.0.0.1," & Port & ";Initial Catalog=" & database & ";User ID=sa;Password=test;Pooling=false;Connect Timeout=15")
        c.Open()
        Return c
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
        Try
            Directory.Delete(DataFolder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class


''' <summary>
''' A's SQL execute window (job 5): its Execute button runs the named procedure on the company database through
''' the add-in's own connection and shows each result set in a grid; a failing statement shows the server's
''' message in the results pane; the Excel button writes the grids' values to a workbook.
''' </summary>
Public Class SqlExecuteTests
    Implements IClassFixture(Of SqlServerFixture), IDisposable

    ''' <summary>The add-in's three company connections, opened on the company database of this class's server.</summary>
    Public Sub New(ByVal db As SqlServerFixture)
        Dim company As String = Microsoft.Dexterity.Bridge.HostSettings.Value("IntercompanyId")
        A.CO_advTitaniumGP_TitaniumGP.CO_sConn = db.Open(company)
        A.CO_advTitaniumGP_TitaniumGP.CO_sCon1 = db.Open(company)
        A.CO_advTitaniumGP_TitaniumGP.CO_sCon2 = db.Open(company)
    End Sub

    ''' <summary>Back to unopened connections: the next user opens them on the host's server.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each c As SqlConnection In {A.CO_advTitaniumGP_TitaniumGP.CO_sConn, A.CO_advTitaniumGP_TitaniumGP.CO_sCon1, A.CO_advTitaniumGP_TitaniumGP.CO_sCon2}
            If c IsNot Nothing Then c.Close()
        Next
        A.CO_advTitaniumGP_TitaniumGP.CO_sConn = New SqlConnection
        A.CO_advTitaniumGP_TitaniumGP.CO_sCon1 = New SqlConnection
        A.CO_advTitaniumGP_TitaniumGP.CO_sCon2 = New SqlConnection
    End Sub

    ''' <summary>Creates a table of two items and a procedure with the given body ({t} names the table), on the add-in's company connection.</summary>
    Private Shared Function CreateProcedure(ByVal body As String, Optional ByVal parameters As String = "") As String
        A.CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
        Dim name As String = "tst_SqlExec_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using cmd As New SqlCommand("CREATE TABLE " & name & "_t (ITEMNMBR varchar(31), QTY int)", A.CO_advTitaniumGP_TitaniumGP.CO_sConn)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO " & name & "_t (ITEMNMBR, QTY) VALUES ('WIDGET-1', 7)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO " & name & "_t (ITEMNMBR, QTY) VALUES ('WIDGET-2', 9)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "CREATE PROCEDURE dbo." & name & " " & parameters & " AS" & vbCrLf & body.Replace("{t}", name & "_t")
            cmd.ExecuteNonQuery()
        End Using
        Return name
    End Function

    ''' <summary>
    ''' Shows the form. Its load sizes the five buttons from hidden numbers, which read back here as their ids (README,
    ''' "Stand-ins inside the add-in"), so the buttons are given their designed size again before anything paints them.
    ''' </summary>
    Private Shared Sub ShowForm(ByVal form As A.CO_advTitaniumGP_frmSQLExecute)
        form.Show()
        For Each button As Button In {form.CO_btnExecute, form.CO_btnClear, form.CO_btnCancel, form.CO_btnExcel, form.CO_btnConfig}
            button.Size = New Drawing.Size(100, 25)
        Next
    End Sub

    ''' <summary>Types the procedure's name and presses Enter, as a person picks a procedure before Execute is enabled.</summary>
    Private Shared Sub ChooseProcedure(ByVal form As A.CO_advTitaniumGP_frmSQLExecute, ByVal name As String)
        form.CO_txtSPName.Text = name
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.CO_txtSPName, {New KeyEventArgs(Keys.Enter)})
        Assert.True(form.CO_btnExecute.Enabled)
    End Sub

    Private Shared Function ResultGrids(ByVal form As A.CO_advTitaniumGP_frmSQLExecute) As List(Of DataGridView)
        Return form.CO_Panel2.Controls.OfType(Of DataGridView)().ToList()
    End Function

    <Fact>
    Public Sub ExecuteShowsTheProceduresSelectInAGrid()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        AFormsTests.OnWindowThread(Sub()
                           Dim name As String = CreateProcedure("SELECT ITEMNMBR, QTY FROM {t} ORDER BY ITEMNMBR")
                           Using form As New A.CO_advTitaniumGP_frmSQLExecute
                               ShowForm(form)
                               ChooseProcedure(form, name)
                               form.CO_btnExecute.PerformClick()
                               Dim grids As List(Of DataGridView) = ResultGrids(form)
                               Assert.Single(grids)
                               Assert.Equal(2, grids(0).RowCount)
                               Assert.Equal("WIDGET-1", CStr(grids(0).Rows(0).Cells("ITEMNMBR").Value).Trim())
                               Assert.Equal(9, CInt(grids(0).Rows(1).Cells("QTY").Value))
                               Assert.True(form.CO_btnExcel.Enabled)
                               form.Hide()
                           End Using
                       End Sub)
    End Sub

    Private Shared Function Quantity(ByVal name As String, ByVal item As String) As Object
        Using cmd As New SqlCommand("SELECT QTY FROM " & name & "_t WHERE ITEMNMBR = @Item", A.CO_advTitaniumGP_TitaniumGP.CO_sConn)
            cmd.Parameters.AddWithValue("@Item", item)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' A procedure with two parameters: choosing it shows a field for each, Execute runs it with the values typed and
    ''' commits its INSERT, and the status tells of no rollback and no error; with Rollback checked the INSERT is undone.
    ''' </summary>
    <Fact>
    Public Sub AProceduresParametersAreShownAndItsInsertIsCommittedOrRolledBack()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        AFormsTests.OnWindowThread(Sub()
                           Dim name As String = CreateProcedure("INSERT INTO {t} (ITEMNMBR, QTY) VALUES (@Item, @Qty)", "@Item varchar(31), @Qty int")
                           Using form As New A.CO_advTitaniumGP_frmSQLExecute
                               ShowForm(form)
                               ChooseProcedure(form, name)
                               Dim fields As List(Of daltaDex.advTextBox) = form.CO_Panel1.Controls.OfType(Of daltaDex.advTextBox)().ToList()
                               Assert.Equal({"@Item", "@Qty"}, fields.Select(Function(f) f.FieldName).ToArray())
                               fields(0).Text = "WIDGET-3"
                               fields(1).Text = "5"
                               form.CO_btnExecute.PerformClick()
                               Assert.Equal(5, CInt(Quantity(name, "WIDGET-3")))
                               Assert.Equal("On Completion    Rows Affected: 1", form.CO_ToolStripStatusLabel1.Text)
                               fields(0).Text = "WIDGET-4"
                               form.CO_chkRollback.Checked = True
                               form.CO_btnExecute.PerformClick()
                               Assert.Null(Quantity(name, "WIDGET-4"))
                               Assert.StartsWith("On Completion You have elected to Rollback", form.CO_ToolStripStatusLabel1.Text)
                               form.Hide()
                           End Using
                       End Sub)
    End Sub

    ''' <summary>Choosing a procedure lists its parameters from the server's catalog: a field for each, and no error box.</summary>
    <Fact>
    Public Sub AProceduresParametersAreListedWithoutAnError()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        AFormsTests.OnWindowThread(Sub()
                           Dim name As String = CreateProcedure("SELECT ITEMNMBR FROM {t}", "@Qty int, @Since datetime")
                           Dim boxes As New List(Of String)
                           Dim answer As New Timer With {.Interval = 100}
                           AddHandler answer.Tick, Sub()
                                                       For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                                           boxes.Add(box.Text) : box.Close()
                                                       Next
                                                   End Sub
                           answer.Start()
                           Using form As New A.CO_advTitaniumGP_frmSQLExecute
                               ShowForm(form)
                               ChooseProcedure(form, name)
                               answer.Stop()
                               Assert.Empty(boxes)
                               Assert.Equal({"@Qty"}, form.CO_Panel1.Controls.OfType(Of daltaDex.advTextBox)().Select(Function(f) f.FieldName).ToArray())
                               Assert.Equal({"@Since"}, form.CO_Panel1.Controls.OfType(Of daltaDex.advDatePicker)().Select(Function(f) f.FieldName).ToArray())
                               form.Hide()
                           End Using
                       End Sub)
    End Sub

    ''' <summary>A procedure chosen by its name, as the list gives it, shows its last change as its version.</summary>
    <Fact>
    Public Sub AChosenProceduresVersionIsShown()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        AFormsTests.OnWindowThread(Sub()
                           Dim name As String = CreateProcedure("SELECT ITEMNMBR FROM {t}")
                           Using form As New A.CO_advTitaniumGP_frmSQLExecute
                               ShowForm(form)
                               ChooseProcedure(form, name)
                               Assert.StartsWith("Version: " & DateTime.Today.Year, form.CO_lblVersion.Text)
                               form.Hide()
                           End Using
                       End Sub)
    End Sub

    ''' <summary>A procedure with a description in the session's #VSASV table shows that description.</summary>
    <Fact>
    Public Sub AChosenProceduresDescriptionIsShown()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        AFormsTests.OnWindowThread(Sub()
                           Dim name As String = CreateProcedure("SELECT ITEMNMBR FROM {t}")
                           Using cmd As New SqlCommand("CREATE TABLE #VSASV (NomeApplicazione varchar(128), VB varchar(100))", A.CO_advTitaniumGP_TitaniumGP.CO_sConn)
                               cmd.ExecuteNonQuery()
                               cmd.CommandText = "INSERT INTO #VSASV (NomeApplicazione, VB) VALUES ('" & name & "', 'Lists the items')"
                               cmd.ExecuteNonQuery()
                           End Using
                           Using form As New A.CO_advTitaniumGP_frmSQLExecute
                               ShowForm(form)
                               ChooseProcedure(form, name)
                               Assert.Equal("Description: Lists the items", form.CO_lblSPDescription.Text)
                               form.Hide()
                           End Using
                       End Sub)
    End Sub

    <Fact>
    Public Sub AStatementWithASyntaxErrorShowsTheServersMessageInTheResults()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        AFormsTests.OnWindowThread(Sub()
                           Dim name As String = CreateProcedure("SELEC ITEMNMBR FROM {t}")
                           Using form As New A.CO_advTitaniumGP_frmSQLExecute
                               ShowForm(form)
                               ChooseProcedure(form, name)
                               form.CO_btnExecute.PerformClick()
                               Assert.Empty(ResultGrids(form))
                               Assert.Contains("The number of errors detected: 1", form.CO_rtResults.Text)
                               Assert.Contains("syntax", form.CO_rtResults.Text.ToLowerInvariant())
                               form.Hide()
                           End Using
                       End Sub)
    End Sub

    ''' <summary>A procedure found by the name search and picked in the list with Enter is the one the name box gets and Execute runs.</summary>
    <Fact>
    Public Sub AProcedurePickedFromTheSearchListIsTheOneExecuted()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        AFormsTests.OnWindowThread(Sub()
                           Dim name As String = CreateProcedure("SELECT ITEMNMBR, QTY FROM {t} ORDER BY ITEMNMBR")
                           Using form As New A.CO_advTitaniumGP_frmSQLExecute
                               ShowForm(form)
                               form.CO_ListAll.Items.Add(New ListViewItem({name, "P"}))
                               form.CO_txtSPName.Text = name
                               form.CO_ListView1.Items(0).Selected = True
                               GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.CO_ListView1, {New KeyEventArgs(Keys.Enter)})
                               Assert.Equal(name, form.CO_txtSPName.Text)
                               form.CO_btnExecute.PerformClick()
                               Assert.Equal(2, ResultGrids(form).Single().RowCount)
                               form.Hide()
                           End Using
                       End Sub)
    End Sub

    <Fact>
    Public Sub ExcelExportWritesTheResultsValues()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        Dim folder As String = Path.Combine(Path.GetTempPath(), "Excel")
        Dim started As DateTime = DateTime.Now.AddSeconds(-1)
        AFormsTests.OnWindowThread(Sub()
                           Dim name As String = CreateProcedure("SELECT ITEMNMBR, QTY FROM {t} ORDER BY ITEMNMBR")
                           Using form As New A.CO_advTitaniumGP_frmSQLExecute
                               ShowForm(form)
                               ChooseProcedure(form, name)
                               form.CO_btnExecute.PerformClick()
                               form.CO_btnExcel.PerformClick()
                               Assert.StartsWith("Excel finished.", form.CO_ToolStripStatusLabel1.Text)
                               form.Hide()
                           End Using
                       End Sub)
        Dim written As FileInfo = New DirectoryInfo(folder).GetFiles("*.csv").Where(Function(f) f.LastWriteTime >= started).OrderByDescending(Function(f) f.LastWriteTime).First()
        Dim text As String = File.ReadAllText(written.FullName)
        Assert.Contains("WIDGET-1", text)
        Assert.Contains("WIDGET-2", text)
        Assert.Contains("QTY", text)
    End Sub

End Class
