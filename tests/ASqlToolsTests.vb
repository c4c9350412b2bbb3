Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports TGP = A.CO_advTitaniumGP_TitaniumGP

''' <summary>
''' A's SQL library and security windows (job 5), on the host's company and the add-in's system database.
''' </summary>
<Collection("A add-in on the host's database")>
Public Class ASqlToolsTests

    Public Sub New(ByVal db As AFormsDatabaseFixture)
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        TGP.CO_sConnOpen(True)
    End Sub

    Private Shared Sub Run(ByVal sql As String)
        Using cmd As New SqlCommand(sql, TGP.CO_sConn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' A power user opens the SQL library: it lists the company's views under their schema and its procedures; a
    ''' search lists the procedures whose name holds the text.
    ''' </summary>
    <Fact>
    Public Sub TheLibraryListsTheViewsAndProceduresAndSearchesTheProcedures()
        Dim tag As String = Guid.NewGuid().ToString("N").Substring(0, 6)
        Run("CREATE VIEW tst_LibView_" & tag & " AS SELECT CUSTNMBR FROM RM00101")
        Run("CREATE PROCEDURE tst_LibFind_" & tag & " AS SELECT 1")
        Run("CREATE PROCEDURE tst_LibOther_" & tag & " AS SELECT 2")
        Dim power As Boolean = Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value
        Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value = True
        Try
            AFormsTests.OnWindowThread(Sub()
                                           Using form As New A.CO_advTitaniumGP_frmSQLLibrary
                                               form.Show()
                                               Assert.True(form.CO_tvScripts.Nodes("dbo").Nodes.ContainsKey("tst_LibView_" & tag))
                                               Assert.Contains("tst_LibFind_" & tag, form.CO_lbActiveSPs.Items.Cast(Of Object)().Select(Function(x) x.ToString()))
                                               form.CO_txtSearch.Text = "LibFind_" & tag
                                               GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.CO_btnSearch, {EventArgs.Empty})
                                               Assert.Equal({"tst_LibFind_" & tag}, form.CO_lbStoredProcs.Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray())
                                               form.Hide()
                                           End Using
                                       End Sub)
        Finally
            Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value = power
        End Try
    End Sub

    ''' <summary>Deactivate moves the chosen procedure to the library's other list, and Activate moves it back.</summary>
    <Fact>
    Public Sub DeactivateAndActivateMoveAProcedureBetweenTheLists()
        Dim name As String = "tst_LibAct_" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Run("CREATE PROCEDURE " & name & " AS SELECT 1")
        Dim click As Reflection.MethodInfo = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        AFormsTests.OnWindowThread(Sub()
                                       Using form As New A.CO_advTitaniumGP_frmSQLLibrary
                                           form.Show()
                                           form.CO_lbActiveSPs.SelectedItem = name
                                           click.Invoke(form.CO_btnDeactivate, {EventArgs.Empty})
                                           Assert.Contains(name, form.CO_lbStoredProcs.Items.Cast(Of Object)().Select(Function(x) x.ToString()))
                                           form.CO_lbStoredProcs.SelectedItem = name
                                           click.Invoke(form.CO_btnActivate, {EventArgs.Empty})
                                           Assert.Contains(name, form.CO_lbActiveSPs.Items.Cast(Of Object)().Select(Function(x) x.ToString()))
                                           form.Hide()
                                       End Using
                                   End Sub)
    End Sub

    ''' <summary>The security window lists the roles of the add-in's system database, a row each.</summary>
    <Fact>
    Public Sub TheSecurityWindowListsTheRoles()
        Dim db As String = TGP.CO_TGPSystemDatabase
        Run("DELETE FROM " & db & ".dbo.CO_advTGPRolesProcs")
        Run("INSERT INTO " & db & ".dbo.CO_advTGPRolesProcs (ROLEID, USERROLEDESC) VALUES (1, 'ACCOUNTING MANAGER')")
        Run("INSERT INTO " & db & ".dbo.CO_advTGPRolesProcs (ROLEID, USERROLEDESC) VALUES (2, 'WAREHOUSE CLERK')")
        AFormsTests.OnWindowThread(Sub()
                                       Using form As New A.CO_advTitaniumGP_frmTGPSecurity
                                           form.Show()
                                           Application.DoEvents()
                                           Dim roles = form.CO_dgvExecSecurity.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("USERROLEDESC").Value)).ToList()
                                           Assert.Equal({"ACCOUNTING MANAGER", "WAREHOUSE CLERK"}, roles.OrderBy(Function(x) x).ToArray())
                                           form.Hide()
                                       End Using
                                   End Sub)
    End Sub

End Class
