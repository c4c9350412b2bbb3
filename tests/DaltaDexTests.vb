Imports System.Drawing

''' <summary>
''' A's Control Desk sends feedback through its own code to the address the setting VendorServicesUrl
''' points at (the vendor services' stand-in on a free loopback port): the message lands in the
''' stand-in's folder and the desk thanks the user.
''' </summary>
Public Class DaltaDexControlDeskTests
    Implements IClassFixture(Of AFormsDatabaseFixture)

    Public Sub New(ByVal db As AFormsDatabaseFixture)
    End Sub

    <Fact>
    Public Sub FeedbackFromTheControlDeskLandsInTheServicesFolder()
        Dim mail As String = IO.Path.Combine(IO.Path.GetTempPath(), "ddmail-" & Guid.NewGuid().ToString("N"))
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim services As VendorServices = VendorServices.Start("http://localhost:" & port & "/", mail)
        Dim setting As Object = My.MySettings.Default("VendorServicesUrl")
        My.MySettings.Default("VendorServicesUrl") = services.Prefix
        Try
            Dim answers As New List(Of String)
            AFormsTests.OnWindowThread(Sub()
                                           Using desk As New A.CO_advTitaniumGP_frmControlDesk
                                               desk.Show()
                                               desk.CO_btnContactUs.PerformClick()
                                               desk.CO_txtFeedbackName.Text = "Pat"
                                               desk.CO_txtFeedbackEmail.Text = "pat@example.test"
                                               desk.CO_txtFeedbackComments.Text = "Works well"
                                               Dim answer As New Windows.Forms.Timer With {.Interval = 100}
                                               AddHandler answer.Tick, Sub()
                                                                           For Each box In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                                                               answers.Add(box.Text)
                                                                               box.Close()
                                                                           Next
                                                                       End Sub
                                               answer.Start()
                                               desk.CO_btnSendFeedback.PerformClick()
                                               answer.Stop()
                                               desk.Hide()
                                           End Using
                                       End Sub)
            Assert.Contains("Titanium", answers)
            Dim files() As String = IO.Directory.GetFiles(mail, "*SaveFeedback.txt")
            Assert.Single(files)
            Dim message As String = IO.File.ReadAllText(files(0))
            Assert.Contains("CCode: " & Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value.ToString().Trim(), message)
            Assert.Matches("tEncMessage: [A-Za-z0-9+/]+=*", message)
        Finally
            My.MySettings.Default("VendorServicesUrl") = setting
            services.Stop()
            If IO.Directory.Exists(mail) Then IO.Directory.Delete(mail, True)
        End Try
    End Sub

End Class

''' <summary>
''' The rules the shared controls of daltaDex hold.
''' </summary>
Public Class DaltaDexControlTests

    <Fact>
    Public Sub TreeNodeStateCarriesToEveryNodeBelow()
        Dim states As New Windows.Forms.ImageList()
        For i As Integer = 1 To 3
            states.Images.Add(New Bitmap(16, 16))
        Next
        Using tree As New daltaDex.advTSTreeView(states)
            Dim root = tree.AddTreeNode(tree.Nodes, "root", 0, 0)
            Dim group = tree.AddTreeNode(root.Nodes, "group", 1, 0)
            Dim leaf = tree.AddTreeNode(group.Nodes, "leaf", 2, 0)
            Assert.Equal(daltaDex.TreeNodeStates.Unchecked, tree.GetTreeNodeState(leaf))
            tree.SetTreeNodeState(root, daltaDex.TreeNodeStates.Checked)
            Assert.Equal(daltaDex.TreeNodeStates.Checked, tree.GetTreeNodeState(group))
            Assert.Equal(daltaDex.TreeNodeStates.Checked, tree.GetTreeNodeState(leaf))
        End Using
    End Sub

    <Fact>
    Public Sub HtmlTextKeepsItsStyledRunsAndLineBreaks()
        Using box As New daltaDex.advHtmlTextBox()
            box.BrowserText = "plain <b>bold</b><br>a &amp; b"
            Assert.Equal("plain " & "bold" & vbLf & "a & b", box.Text)
            Assert.Equal("plain <b>bold</b><br>a &amp; b", box.BrowserText)
            box.CleanText()
            Assert.Null(box.BrowserText)
        End Using
    End Sub

    <Fact>
    Public Sub AddedFileIsListedAndAnnouncedButAMissingOneIsNot()
        Dim path As String = IO.Path.GetTempFileName()
        Try
            Using files As New daltaDex.advFiles()
                Dim announced As Windows.Forms.ListViewItem = Nothing
                AddHandler files.advAddFile, Sub(sender, e) announced = CType(sender, Windows.Forms.ListViewItem)
                files.AddFile(path, Nothing)
                Assert.Equal(path, CStr(announced.Tag))
                Assert.Equal(1, files.nListView.Items.Count)
                announced = Nothing
                Assert.Null(files.AddFile(path & ".missing", Nothing))
                Assert.Null(announced)
                Assert.Equal(1, files.nListView.Items.Count)
            End Using
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub TableDisplayNameIsTheTypeNameInWords()
        Dim helper As New TGPResources.TGPHelper()
        Assert.Equal("Rm Customer Mstr", helper.GetTableDisplayName("RmCustomerMstrTable", 0))
        Assert.Equal("", helper.GetTableFieldNames("NoSuchTable", 0))
    End Sub

End Class
