' Runs a set of security audit queries and shows their results in a grid. The user picks an audit
' in cmbProcess, the combo handler shows only the inputs that audit needs, and GetSQLValues runs
' the matching SQL template on DictionaryAddIn.Connection and loads the rows into IGrid1.
' Form_Load must run first, because it fills the parallel arrays TxtSecurity (display texts) and
' TxtSecurity_sql (query templates) that both the combo list and GetSQLValues depend on. Values
' from the text boxes, date pickers and year combo are bound as SqlCommand parameters only when
' the template still contains their token. Clicking a qualifying cell loads a detail query into
' IGridDet, and in the safe-review audit btnSafe1 to btnSafe3 tick rows, untick rows and apply
' them through SchemaUpgrader.
Imports TenTec.Windows.iGridLib
Imports System.Data.SqlClient

Namespace App
Partial Class SecurityAuditForm
    ''' <summary>
    ''' Closed after each grid fill and after fill errors; the queries themselves run on
    ''' DictionaryAddIn.Connection, not on this object.
    ''' </summary>
    Dim SQLConn As New SqlConnection
    Dim SqlCmd As New SqlCommand
    ''' <summary>
    ''' Shared reader used only by the year lookup in the combo handler, which closes it before any
    ''' other command runs on the connection.
    ''' </summary>
    Dim SQLReader As SqlDataReader
    Private Const cnt_Security_Changes As Integer = 0
    Private Const cnt_Configuration_Changes As Integer = 1
    Private Const cnt_Unposted_Transactions As Integer = 2
    Private Const cnt_All_Security_Changes As Integer = 3
    Private Const cnt_All_Configuration_Changes As Integer = 4
    Private Const cnt_Year_End_Procedure As Integer = 5
    Private Const cnt_Power_Users As Integer = 6
    Private Const cnt_Changes_Per_UserId As Integer = 7
    Private Const cnt_Check_Save_Fiscal_Periods As Integer = 8
    Private Const cnt_GPUser_for_RoleId As Integer = 9
    Private Const cnt_Window_Roles As Integer = 10
    Private Const cnt_Comments As Integer = 11
    ''' <summary>
    ''' Each CLs_ text is both an item shown in cmbProcess and the key that every handler compares
    ''' SelectedItem against, so editing one string keeps the list and the dispatch in step. The
    ''' texts must stay distinct, because the If blocks that test them are not exclusive and two
    ''' equal texts would run two branches.
    ''' </summary>
    Private Const CLs_Process_1 As String = "Who has access to a GP Window?"
    Private Const CLs_Process_2 As String = "In what RoleIDs Or TaskIDs does a GP Window belong?"
    Private Const CLs_Process_3 As String = "Users who have a RoleID Or TaskID"
    Private Const CLs_Process_4 As String = "Who has access to 2 windows?"
    Private Const CLs_Process_5 As String = "Who Opened or Closed Fiscal Periods?"
    Private Const CLs_Process_6 As String = "Who is a Power User?"
    Private Const CLs_Process_7 As String = "What is the List of Security Changes for a User?"
    Private Const CLs_Process_8 As String = "When was a Year End Process executed?"

    Private Const CLs_All_Security_Changes As String = "All Security Changes"
    Private Const CLs_All_Configuration_Changes As String = "All Configuration Changes"
    Private Const CLs_Unposted_Transactions As String = "Unposted Transactions"
    Private Const CLs_Update_Safe As String = "Review/Install TGP Safe"
    ''' <summary>
    ''' Display texts in the order they appear in cmbProcess. Index i here pairs with the query
    ''' template at index i of TxtSecurity_sql, and both arrays hold 12 entries, indices 0 to 11.
    ''' </summary>
    Dim TxtSecurity(11) As String
    Dim TxtSecurity_sql(11) As String
#Region "Our declarations"
    ''' <summary>
    ''' Column chooser that Form_Load binds to IGrid1, letting the user show or hide result columns.
    ''' </summary>
    Private WithEvents fColumnChooser As New ColumnChooser
#End Region
    ' Code for Our Sql Statements ==============================================
    Private Sub cmbProcess_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles cmbProcess.SelectedIndexChanged
        Dim dt As DataSet
        Dim mycmd1 As New SqlCommand

        cmbPossibleValues.Visible = False
        lblInstructions.Text = ""

        txtValue1.Visible = False
        txtValue2.Visible = False
        btnSafe1.Visible = False
        btnSafe2.Visible = False
        btnSafe3.Visible = False
        Label2.Visible = False
        Label3.Visible = False
        dtFrom.Visible = False
        dtTo.Visible = False
        ' Clearing the columns as well as the rows drops the previous audit's layout, grouping
        ' included, before a new result is loaded.
        IGrid1.Cols.Clear()
        IGrid1.Rows.Clear()

        Try

            ' The controls were hidden just above, so these three checks always pass and every
            ' selection starts with empty inputs.
            If cmbPossibleValues.Visible = False Then
                cmbPossibleValues.SelectedItem = Nothing
                cmbPossibleValues.Text = ""
            End If
            If txtValue1.Visible = False Then
                txtValue1.Text = ""
            End If
            If txtValue2.Visible = False Then
                txtValue2.Text = ""
            End If
            txtValue1.Select()

            lblProcessDescription.Text = ""

            If cmbProcess.SelectedItem = CLs_Process_1 Then
                lblProcessDescription.Text = "<LABEL 1> *****"
                lblInstructions.Text = "Click here and add full GP WindowName eg atvInvoiceEntry,201-999"
                cmbPossibleValues.Visible = False
                txtValue1.Text = ""
                txtValue2.Text = ""
                txtValue1.Visible = True
                txtValue2.Visible = False
                ' Loads window-name suggestions into the single input box; the query itself runs
                ' later, from Enter or btn_Process.
                AutoCompleteTxt(1, "<KEY 1>")
            End If
            If cmbProcess.SelectedItem = CLs_Process_2 Then
                lblProcessDescription.Text = "<LABEL 2>"
                lblInstructions.Text = "Click here and add full GP WindowName eg atvInvoiceEntry,201-999"
                cmbPossibleValues.Visible = False
                txtValue1.Text = ""
                txtValue2.Text = ""
                txtValue1.Visible = True
                txtValue2.Visible = False
                AutoCompleteTxt(1, "<KEY 1>")
            End If
            If cmbProcess.SelectedItem = CLs_Process_3 Then
                lblProcessDescription.Text = "<LABEL 2>"
                lblInstructions.Text = "Add Two Window Names and all userIDs with access to both windows will be displayed"
                txtValue1.Text = ""
                txtValue2.Text = ""
                txtValue1.Visible = True
                txtValue2.Visible = False
                ' This audit builds its window-name suggestions inline from the query below
                ' instead of through AutoCompleteTxt. The combo is cleared and set to a fixed list
                ' but stays hidden.
                cmbPossibleValues.Items.Clear()
                cmbPossibleValues.DropDownStyle = ComboBoxStyle.DropDownList
                mycmd1.CommandText = "SELECT [WindowName] FROM " & DictionaryAddIn.ServerName2 & "<SQL 12>" & DictionaryAddIn.ServerName2 & "<SQL 13>"
                mycmd1.CommandType = CommandType.Text
                mycmd1.Connection = DictionaryAddIn.Connection
                Dim adapter As New SqlDataAdapter(mycmd1)
                dt = New DataSet()
                ' Fill opens the connection if it is closed and closes it again afterwards; each
                ' returned row adds its first column to the suggestion list in result order.
                Dim mcnt As Integer = adapter.Fill(dt)
                txtValue1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                txtValue1.AutoCompleteSource = AutoCompleteSource.CustomSource
                Dim MyCollection As AutoCompleteStringCollection = New AutoCompleteStringCollection()
                For Each row As DataRow In dt.Tables(0).Rows
                    Dim check As Int32 = MyCollection.Add(row(0))
                Next
                txtValue1.AutoCompleteCustomSource = MyCollection

            End If
            If cmbProcess.SelectedItem = CLs_Process_4 Then
                lblProcessDescription.Text = "<LABEL 2>"
                lblInstructions.Text = "Add preferred CreateDate and later UpToDate to return list of GL Period Changes, user by user"
                cmbPossibleValues.Visible = False
                txtValue1.Text = ""
                txtValue2.Text = ""
                txtValue1.Visible = True
                txtValue2.Visible = True
                ' Both boxes get the same window-name list because this audit takes two windows;
                ' Enter in the first box moves focus to the second.
                AutoCompleteTxt(1, "<KEY 1>")
                AutoCompleteTxt(2, "<KEY 1>")
            End If
            If cmbProcess.SelectedItem = CLs_Process_5 Then
                lblProcessDescription.Text = "<LABEL 2>"
                ' This audit shows the date range and a year combo alongside the instructions.
                Label2.Visible = True : Label3.Visible = True
                dtFrom.Visible = True
                dtTo.Visible = True
                lblInstructions.Text = "Return a list of users with ChangeLevel Power ""= 1""."
                cmbPossibleValues.Items.Clear()
                cmbPossibleValues.DropDownStyle = ComboBoxStyle.DropDownList
                ' The distinct years in the change log become the combo items, newest first.
                mycmd1.CommandText = "SELECT distinct YEAR(TimeStampDate) FROM [dbo].[GP_User_Changes] order by YEAR(TimeStampDate) desc"
                mycmd1.CommandType = CommandType.Text
                mycmd1.Connection = DictionaryAddIn.Connection
                SQLReader = mycmd1.ExecuteReader()
                While (SQLReader.Read())
                    cmbPossibleValues.Items.Add(SQLReader(0))
                    ' The item just added sits at Count - 1, so it becomes the selection when its
                    ' year equals the current year. If the current year has no rows, nothing is
                    ' selected.
                    If SQLReader(0).ToString.Trim = Now.Year.ToString.Trim Then
                        cmbPossibleValues.SelectedIndex = cmbPossibleValues.Items.Count - 1
                    End If
                End While
                ' The reader must be closed before another command runs on the same connection,
                ' because a SqlConnection allows only one open reader unless multiple active
                ' result sets are enabled.
                SQLReader.Close()
                cmbPossibleValues.SelectedValue = Now.Year.ToString.Trim
                cmbPossibleValues.Visible = True
                AutoCompleteTxt(1, "<KEY 3>")
            End If
            If cmbProcess.SelectedItem = CLs_Process_6 Then
                lblProcessDescription.Text = "<LABEL 2>"
                ' Runs at once, because this audit takes no input.
                GetSQLValues()
            End If
            If cmbProcess.SelectedItem = CLs_Process_7 Then
                lblProcessDescription.Text = "<LABEL 2>"
                Label2.Visible = True : Label3.Visible = True
                dtFrom.Visible = True
                dtTo.Visible = True
                lblInstructions.Text = "This process, ran once a year should record a Year End completed successfully. " & vbCrLf & "Timestamp descriptions with no Year End indicats a hole. " & vbCrLf & "Confirm The process ran successfully and change the status to indicate the so."
                txtValue1.Text = ""
                txtValue1.Visible = True
                ' User-ID suggestions are loaded before the query runs. txtValue1 is still empty
                ' at this point, so any user token in the template is bound to an empty string on
                ' this first run.
                AutoCompleteTxt(1, "<KEY 2>")

                GetSQLValues()

            End If

            If cmbProcess.SelectedItem = CLs_All_Security_Changes Then
                lblProcessDescription.Text = "<LABEL 2>"
                Label2.Visible = True : Label3.Visible = True
                dtFrom.Visible = True
                dtTo.Visible = True
                ' Runs at once with whatever range the pickers hold, which after Form_Load is
                ' three months back to now.
                GetSQLValues()
            End If
            If cmbProcess.SelectedItem = CLs_All_Configuration_Changes Then
                Label2.Visible = True : Label3.Visible = True
                dtFrom.Visible = True
                dtTo.Visible = True
                GetSQLValues()
            End If
            ' The three safe buttons are relabelled and shown only for this audit; their handlers
            ' also check the selection before touching the Safe column.
            If cmbProcess.SelectedItem = CLs_Update_Safe Then
                btnSafe1.Text = "Load ShowAllWIndowsByType"
                btnSafe2.Text = "Load UserList"
                btnSafe3.Text = "Load (All_Setting_Changes)"
                btnSafe1.Visible = True
                btnSafe2.Visible = True
                btnSafe3.Visible = True

                GetSQLValues()
            End If
            If cmbProcess.SelectedItem = CLs_Unposted_Transactions Then
                GetSQLValues()
            End If
            ' Focus goes back to the first input box, except in the year audit, where the next
            ' block moves it to the year combo.
            txtValue1.Select()

            If cmbProcess.SelectedItem = CLs_Process_5 Then
                cmbPossibleValues.Select()

            End If

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Process Programming error:" & ex.Message, "Window_Analysis", 0, 0, "", Nothing, "0")
        End Try

    End Sub

    ''' <summary>
    ''' Prepares the form once. It connects, sets a default date range, styles IGrid1, and fills
    ''' TxtSecurity and TxtSecurity_sql before their texts are added to cmbProcess, so no audit can
    ''' be picked before its template exists. Errors are shown through ShowMessage.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            DictionaryAddIn.EnsureConnected(False)
            ' The default range covers the last three months. GetSQLValues later cuts dtFrom to
            ' midnight and extends dtTo to the end of its day when it binds them.
            dtFrom.Value = Now.AddMonths(-3)
            dtTo.Value = Now
            txtValue1.Visible = False
            txtValue2.Visible = False
            cmbPossibleValues.Visible = False
            IGrid1.Font = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            IGrid1.DefaultRow.Height = 22
            IGrid1.DefaultAutoGroupRow.Height = 22
            IGrid1.BackgroundImage = ImageResources.BKSecurity
            fColumnChooser.SetTargetGrid(IGrid1)
            TxtSecurity(0) = CLs_Process_1
            TxtSecurity(1) = CLs_Process_2
            TxtSecurity(2) = CLs_Process_3
            TxtSecurity(3) = CLs_Process_4
            TxtSecurity(4) = CLs_Process_5
            TxtSecurity(5) = CLs_Process_6
            TxtSecurity(6) = CLs_Process_7
            TxtSecurity(7) = CLs_Process_8
            TxtSecurity(8) = CLs_All_Security_Changes
            TxtSecurity(9) = CLs_All_Configuration_Changes
            TxtSecurity(10) = CLs_Unposted_Transactions
            TxtSecurity(11) = CLs_Update_Safe

            ' Each template has its tokens replaced with DictionaryAddIn values once, here. Index
            ' 3 uses the same template text as index 0.
            TxtSecurity_sql(0) = "<SQL 1>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(1) = "<SQL 2>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(2) = "<SQL 3>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(3) = "<SQL 1>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(4) = "<SQL 4>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(5) = "<SQL 5>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(6) = "<SQL 6>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(7) = "<SQL 7>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(8) = "<SQL 8>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(9) = "<SQL 9>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(10) = "<SQL 10>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)
            TxtSecurity_sql(11) = "<SQL 11>".Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)

            ' Items are added in array order, so combo position i matches TxtSecurity index i.
            For I As Integer = 0 To TxtSecurity.Length - 1
                cmbProcess.Items.Add(TxtSecurity(I))
            Next

            ' Builds the status line. Right("0" & day, 2) pads the day to two digits, so 5 gives
            ' "05" and 17 stays "17"; the abbreviated month name, the year and the short time
            ' follow.
            ToolStripStatusLabel1.Text = " -- " & DictionaryAddIn.SiteName & " --- " & DictionaryAddIn.ProductName & "<TEXT 1>" & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & "  Userid: " & DictionaryAddIn.CurrentUser.ToString.Trim & " :: Company Name: " & DictionaryAddIn.DatabaseName.Trim & "<TEXT 2>" & DictionaryAddIn.ClientName & "       " & Microsoft.VisualBasic.Right("0" & Now.Day.ToString, 2) & MonthName(Now.Month, True) & Now.Year.ToString & " " & Now.ToShortTimeString
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Process Programming error:" & ex.Message, "Window_Analysis", 0, 0, "", Nothing, "0")
        End Try
    End Sub
    ''' <summary>
    ''' Runs the query for the selected audit and loads the result into IGrid1. It picks the
    ''' template by comparing SelectedItem with each CLs_ text, binds the parameters whose tokens
    ''' remain in the text, and fills a DataSet. It then hides columns, groups or adds columns by
    ''' position or name for each audit, so those positions depend on the column order each query
    ''' returns.
    ''' </summary>
    Private Sub GetSQLValues()
        Dim mySQL As String = ""
        ' If the connection is not ready, the method stops with a message and leaves the grid as
        ' it was.
        If Not LookupHandlers.IsConnectionReady() Then
            DictionaryAddIn.ShowMessage("<MESSAGE 1>", "Window_Analysis", 0, 0, "", Color.Gold, "0")
            Exit Sub
        End If

        ' SelectedIndex is -1 when nothing is chosen, which ends the call here.
        If cmbProcess.SelectedIndex < 0 Or cmbProcess.SelectedIndex > TxtSecurity.Count Then Exit Sub
        ToolStripProgressBar1.Visible = True
        DictionaryAddIn.EnsureConnected(False)
        LookupHandlers.LoadSecondaryStatus()
        If cmbProcess.SelectedItem = CLs_Process_1 Then
            mySQL = TxtSecurity_sql(0)
        End If
        If cmbProcess.SelectedItem = CLs_Process_2 Then
            mySQL = TxtSecurity_sql(1)
        End If
        If cmbProcess.SelectedItem = CLs_Process_3 Then
            mySQL = TxtSecurity_sql(2)
        End If
        If cmbProcess.SelectedItem = CLs_Process_4 Then
            mySQL = TxtSecurity_sql(3)
        End If
        If cmbProcess.SelectedItem = CLs_Process_5 Then
            mySQL = TxtSecurity_sql(4)
        End If
        If cmbProcess.SelectedItem = CLs_Process_6 Then
            mySQL = TxtSecurity_sql(5)
        End If
        If cmbProcess.SelectedItem = CLs_Process_7 Then
            mySQL = TxtSecurity_sql(6)
        End If
        If cmbProcess.SelectedItem = CLs_Process_8 Then
            mySQL = TxtSecurity_sql(7)
        End If
        If cmbProcess.SelectedItem = CLs_All_Security_Changes Then
            mySQL = TxtSecurity_sql(8)
        End If
        If cmbProcess.SelectedItem = CLs_All_Configuration_Changes Then
            mySQL = TxtSecurity_sql(9)
        End If
        If cmbProcess.SelectedItem = CLs_Update_Safe Then
            mySQL = TxtSecurity_sql(11)
        End If
        If cmbProcess.SelectedItem = CLs_Unposted_Transactions Then
            mySQL = TxtSecurity_sql(10)
        End If
        ' Repeats the substitutions that Form_Load already made on the stored template.
        mySQL = mySQL.Replace("[__dateFrom]", DictionaryAddIn.ServerName2).Replace("[__dateTo]", DictionaryAddIn.ServerName2).Replace("[__Str1]", DictionaryAddIn.Space2).Replace("[__Str2]", DictionaryAddIn.Tab2).Replace("[__MyDBO]", DictionaryAddIn.Space2)

        Dim mycmd1 As New SqlCommand(mySQL, DictionaryAddIn.Connection)

        ' A parameter is added only when its token is still in the text, so each query receives
        ' just the values it references; dtFrom is cut to midnight of its day.
        If mySQL.Contains("[__dateFrom]") Then mycmd1.Parameters.AddWithValue("[__dateFrom]", dtFrom.Value.Date)
        If mySQL.Contains("[__company]") Then mycmd1.Parameters.AddWithValue("[__company]", Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyName.Value.ToString)
        If mySQL.Contains("[__Comment]") Then mycmd1.Parameters.AddWithValue("[__Comment]", DictionaryAddIn.CompanyId)
        ' Extends the end of the range to the last millisecond of the chosen day. Midnight plus
        ' one day minus 1 ms gives 23:59:59.999 of that day, so rows stamped at any time on it are
        ' included.
        If mySQL.Contains("[__dateTo]") Then mycmd1.Parameters.AddWithValue("[__dateTo]", dtTo.Value.Date.AddDays(1).AddMilliseconds(-1))
        If mySQL.Contains("[__mydbo]") Then mycmd1.Parameters.AddWithValue("[__mydbo]", DictionaryAddIn.ServerName2)
        If mySQL.Contains("[__WinValue_1]") Then mycmd1.Parameters.AddWithValue("[__WinValue_1]", txtValue1.Text)
        ' Needs a selected year. If none is selected, ToString on Nothing throws here, before the
        ' Try below, so the error goes to the caller.
        If mySQL.Contains("[__PossibleValue]") Then mycmd1.Parameters.AddWithValue("[__PossibleValue]", cmbPossibleValues.SelectedItem.ToString)
        If mySQL.Contains("[__WinValue_2]") Then mycmd1.Parameters.AddWithValue("[__WinValue_2]", txtValue1.Text)
        If mySQL.Contains("[__WinValue_2_]") Then mycmd1.Parameters.AddWithValue("[__WinValue_2_]", txtValue2.Text)

        Dim dt As New DataSet()
        Dim adapter As New SqlDataAdapter(mycmd1)
        ' Old columns and rows are dropped before the fill, so a failed query leaves an empty
        ' grid.
        IGrid1.Cols.Clear()
        IGrid1.Rows.Clear()
        Try

            Dim mcnt As Integer = adapter.Fill(dt)
            ' BeginUpdate suspends repainting while columns are created, grouped and sized; the
            ' EndUpdate at the end of the Try repaints once.
            IGrid1.BeginUpdate()
            IGrid1.BackgroundImage = Nothing
            ' FillWithData creates one grid column per DataTable column, in result order, and the
            ' index-based hiding and grouping below relies on that order.
            IGrid1.FillWithData(dt.Tables(0))
            SQLConn.Close()

            If cmbProcess.SelectedItem = CLs_Process_1 Then
                ' Groups by result column 2, then column 4. Changing the query's column order
                ' changes what is grouped.
                IGrid1.GroupObject.Add(2)
                Dim sortObject As iGSortItem = IGrid1.GroupObject.Add(4)
                IGrid1.Group()
            End If
            If cmbProcess.SelectedItem = CLs_Process_2 Then
                Dim sortObject As iGSortItem = IGrid1.GroupObject.Add(0)
                IGrid1.Group()
            End If
            If cmbProcess.SelectedItem = CLs_Process_3 Then
                ' Hides result columns 3 and 4 for this audit.
                IGrid1.Cols(3).Visible = False
                IGrid1.Cols(4).Visible = False
            End If
            If cmbProcess.SelectedItem = CLs_Process_5 Then
                ' Hides result columns 0 and 3, then groups by column 2 and then column 4, as for
                ' the first audit.
                IGrid1.Cols(0).Visible = False
                IGrid1.Cols(3).Visible = False
                IGrid1.GroupObject.Add(2)
                Dim sortObject As iGSortItem = IGrid1.GroupObject.Add(4)
                IGrid1.Group()
            End If
            Dim AllowProcess As Boolean = cmbProcess.SelectedItem = CLs_Process_7
            If cmbProcess.SelectedItem = CLs_All_Configuration_Changes Then
                ' Hides result columns 2, 3 and 12 and groups by column 0. The query must return
                ' at least 13 columns, or indexing column 12 throws into the Catch below.
                IGrid1.Cols(2).Visible = False
                IGrid1.Cols(3).Visible = False
                IGrid1.Cols(12).Visible = False

                Dim sortObject As iGSortItem = IGrid1.GroupObject.Add(0)
                IGrid1.Group()

                For Each row As iGRow In IGrid1.Rows
                    ' User IDs that start with either prefix are drawn underlined in the HotTrack
                    ' colour. The result must contain a column named User ID.
                    If (row.Cells("User ID").Value).ToString.StartsWith("EXAMPLE\") Or (row.Cells("User ID").Value).ToString.StartsWith("d\") Then
                        row.Cells("User ID").ForeColor = SystemColors.HotTrack
                        row.Cells("User ID").Font = New Font("Tahoma", 8.5, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
                    End If
                Next
            End If
            If cmbProcess.SelectedItem = CLs_Update_Safe Then
                ' Adds an unbound check-box column keyed Safe, which btnSafe1 to btnSafe3 read and
                ' write by that key.
                Dim aIGCol As iGCol = IGrid1.Cols.Add()
                aIGCol.Text = "Safe"
                aIGCol.Key = "Safe"
                aIGCol.CellStyle.Type = iGCellType.Check

                aIGCol.CellStyle.ImageAlign = iGContentAlignment.TopCenter
                For Each row As iGRow In IGrid1.Rows
                    ' Rows with a non-blank HyperLink start ticked. Rows whose DateCompleted text
                    ' differs from DictionaryAddIn.CompletedMarker are shaded YellowGreen.
                    If (row.Cells("HyperLink").Value).ToString.Trim <> "" Then
                        row.Cells("Safe").Value = True
                    End If
                    If (row.Cells("DateCompleted").Value).ToString.Trim <> DictionaryAddIn.CompletedMarker.ToString Then
                        row.Cells("DateCompleted").BackColor = Color.YellowGreen
                    End If
                Next
                ' Groups by columns 0 and 1, then clears any earlier sort and sorts rows inside
                ' the groups by column 2.
                Dim sortObjectA As iGSortItem = IGrid1.GroupObject.Add(0)
                Dim sortObjectB As iGSortItem = IGrid1.GroupObject.Add(1)
                IGrid1.Group()

                IGrid1.SortObject.Clear()
                Dim sortObject As iGSortItem = IGrid1.SortObject.Add(2)
                IGrid1.Sort()
            End If
            ' Column sizing runs after grouping and hiding, so the widths fit the final layout.
            Format_iGrid1_Columns()
            IGrid1.EndUpdate()

        Catch ex As Exception
            ' Fill or layout errors are shown to the user instead of being thrown.
            DictionaryAddIn.ShowMessage(ex.Message & vbCrLf, "<TITLE 1>", 0, 0, "", Nothing, "0")
            SQLConn.Close()
        Finally
            ' The progress bar is hidden whether the fill succeeded or failed.
            ToolStripProgressBar1.Visible = False
        End Try

    End Sub
    ''' <summary>
    ''' Fills the autocomplete list of txtValue1 (boxNumber 1) or txtValue2 (boxNumber 2). Any
    ''' other boxNumber, or a listKey other than the two handled, leaves both boxes unchanged.
    ''' Nothing happens when the connection is not ready, and failures are shown rather than thrown.
    ''' </summary>
    Private Sub AutoCompleteTxt(ByVal boxNumber As Integer, ByVal listKey As String)
        Dim mycmd1 As New SqlCommand
        Dim Ds As New DataSet
        Dim MyCollection As AutoCompleteStringCollection
        Dim mySQL As String = ""

        ' Connects first so that IsConnectionReady reflects the current state.
        DictionaryAddIn.EnsureConnected(False)
        If LookupHandlers.IsConnectionReady() Then

            Try

                If listKey = "<KEY 1>" Then
                    ' Grouping by WindowName returns each name once, so the suggestion list has no
                    ' duplicates.
                    mySQL = "SELECT  [WindowName] FROM [" & DictionaryAddIn.ServerName2 & "].[dbo].[GP_Window_List] Group by [WindowName] "
                    mycmd1 = New SqlCommand(mySQL, DictionaryAddIn.Connection)
                    Dim adapter As New SqlDataAdapter(mycmd1)
                    Dim mcnt As Integer = adapter.Fill(Ds)
                    MyCollection = New AutoCompleteStringCollection()
                    For X As Integer = 0 To Ds.Tables(0).Rows.Count - 1
                        MyCollection.Add(Ds.Tables(0).Rows(X)(0).ToString())
                    Next
                    ' boxNumber picks the target box; SuggestAppend both lists matching entries
                    ' and completes the typed text in place.
                    If boxNumber = 1 Then
                        txtValue1.AutoCompleteSource = AutoCompleteSource.CustomSource
                        txtValue1.AutoCompleteCustomSource = MyCollection
                        txtValue1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    End If
                    If boxNumber = 2 Then
                        txtValue2.AutoCompleteSource = AutoCompleteSource.CustomSource
                        txtValue2.AutoCompleteCustomSource = MyCollection
                        txtValue2.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    End If
                End If
                If listKey = "<KEY 2>" Then
                    ' Loads user IDs, each once and sorted ascending.
                    mySQL = "SELECT [UserID] FROM [" & DictionaryAddIn.ServerName2 & "].[dbo].[GP_User_Properties] Group by [UserID] order by [UserID] asc"
                    mycmd1 = New SqlCommand(mySQL, DictionaryAddIn.Connection)
                    Dim adapter As New SqlDataAdapter(mycmd1)
                    Dim mcnt As Integer = adapter.Fill(Ds)
                    MyCollection = New AutoCompleteStringCollection()
                    For X As Integer = 0 To Ds.Tables(0).Rows.Count - 1
                        MyCollection.Add(Ds.Tables(0).Rows(X)(0).ToString())
                    Next
                    If boxNumber = 1 Then
                        txtValue1.AutoCompleteSource = AutoCompleteSource.CustomSource
                        txtValue1.AutoCompleteCustomSource = MyCollection
                        txtValue1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    End If
                    If boxNumber = 2 Then
                        txtValue2.AutoCompleteSource = AutoCompleteSource.CustomSource
                        txtValue2.AutoCompleteCustomSource = MyCollection
                        txtValue2.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    End If
                End If
            Catch ex As Exception
                DictionaryAddIn.ShowMessage(ex.Message & vbCrLf, "<TITLE 1>", 0, 0, "", Nothing, "0")
            End Try
        End If

    End Sub


#Region "Our sub Grid building"
    'See Sub Grid Building in Intermediary form regarding ellipses, buttons and file
    Private Sub iGrid_Configure(ByVal grid As iGrid, ByVal Horizontal As Boolean)
        ' Fills the given grid with a 4-column, 8-row sample: column titles, random text, numbers
        ' or dates, shaded rows and row labels. Horizontal picks a tree layout in column 0;
        ' otherwise the grid gets a group box, row text and taller rows. The fixed seed 23 makes
        ' every call produce the same values.
        Dim sampleRandom As New Random(23)
        With grid
            .BeginUpdate()
            ' Change some properties to show Focus Row
            .RowMode = True
            ' Row mode with a current cell highlights the whole focused row while still tracking
            ' one cell.
            .RowModeHasCurCell = True
            .CurCellBackColor = Color.Aquamarine
            .CurCellForeColor = Color.Black
            .RowHeader.Visible = True

            ' Turn Off Focus Cell Rect
            .FocusRect = False


            ' We add new Columns and Rows to the grid
            .Cols.Count = 4
            If Horizontal = True Then
                ' Enable Tree Button Column
                .TreeCol = .Cols(0)

            Else
                .GroupBox.Visible = True
                .RowTextVisible = True
                .DefaultRow.Height = 35
            End If
            ' Rows must exist before rows 0 and 2 are styled and before the tree setup addresses
            ' rows up to 6.
            .Rows.Count = 8

            ' Row 0 and 2 will be in a different BackColor using a style
            Dim st As New iGCellStyle
            st.BackColor = Color.PeachPuff
            .Rows(0).CellStyle = st
            .Rows(2).CellStyle = st


            .Rows(1).Height = 55

            ' We Loop through all Columns and change the Column Text
            Dim iGCol As iGCol
            For Each iGCol In .Cols
                iGCol.Text = String.Format("Column {0}", iGCol.Index + 1)
            Next

            ' We Loop through all Cells
            Dim cell As iGCell
            For Each cell In .Cells
                If cell.ColIndex = 0 Then ' Column 0 will be Text

                    ' Next(1, 4) returns 1, 2 or 3, and Choose is 1-based, so each call picks one
                    ' of the three labels.
                    cell.Value = Choose(sampleRandom.Next(1, 4), "Text", "Numbers", "Dates")

                Else

                    ' We set cell values to Integers, Strings and Dates
                    Select Case sampleRandom.Next(1, 4)
                        Case 1
                            cell.Value = sampleRandom.Next(100, 1000) ' Numbers
                        Case 2
                            cell.Value = "String data " ' Text
                        Case 3
                            ' Next(1, 32) gives days 1 to 31, all of which are valid in January.
                            cell.Value = New Date(2013, 1, sampleRandom.Next(1, 32)) ' Dates
                    End Select

                    If cell.ColIndex = 1 Then
                        ' Images in Column 1
                        If cell.RowIndex Mod 2 = 0 Then cell.ImageIndex = 0
                    End If
                End If

                ' We set BackColor
                If sampleRandom.Next(0, 4) > 2 Then
                    ' Next(0, 4) returns 0 to 3 and only 3 passes the test, so roughly one cell in
                    ' four is shaded Aqua.
                    cell.BackColor = Color.Aqua
                End If
            Next

            ' We set the Row Text Column Cells to Row numbers

            Dim cell2 As iGCell
            For Each cell2 In .RowTextCol.Cells
                ' Row labels are 1-based, so row index 0 shows as Row 1.
                cell2.Value = String.Format("Row {0}", cell2.RowIndex + 1)
            Next

            ' We add iGTree as Tree Buttons, a first level 0 Row, two Rows
            ' which belong to root Row 0 (are on Level 1) and other
            ' child Rows and changing Levels
            If Horizontal = True Then
                ' Row 0 is a collapsed root whose level-1 children, rows 1 and 2, stay hidden
                ' until it is expanded. Row 3 is a second root holding row 4, which in turn holds
                ' rows 5 and 6 at level 2. Row 7 stays at level 0.
                With .Rows(0)
                    .TreeButton = iGTreeButtonState.Visible
                    .Expanded = False
                End With
                With .Rows(1)
                    .Level = 1
                    .VisibleParentExpanded = False
                End With
                With .Rows(2)
                    .Level = 1
                    .VisibleParentExpanded = False
                End With

                With .Rows(3)
                    .TreeButton = iGTreeButtonState.Visible
                End With
                With .Rows(4)
                    .Level = 1
                    .TreeButton = iGTreeButtonState.Visible
                End With
                With .Rows(5)
                    .Level = 2
                End With

                With .Rows(6)
                    .Level = 2
                End With
            End If
            ' Column 0 is a Text Column, Auto size its width
            .Cols(0).AutoWidth()

            ' The iGrid will respond to key shortcuts (such as Del to remove a Row, F12 to change background Color)
            AddHandler .KeyDown, AddressOf iGrid_KeyDown
            .EndUpdate()

        End With

    End Sub

    ''' <summary>
    ''' Delete removes the current row from the grid only; nothing is written to the database, and
    ''' rerunning the query brings the row back. F12 marks the current cell with a magenta
    ''' background and light yellow text. With no current row or cell, the key does nothing.
    ''' </summary>
    Private Sub iGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles IGrid1.KeyDown
        Dim grid As iGrid = DirectCast(sender, iGrid)
        Select Case e.KeyCode
            Case Keys.Delete
                'Remove the Current Row.
                If grid.CurRow Is Nothing Then Return
                grid.Rows.RemoveAt(grid.CurRow.Index)

            Case Keys.F12
                'Sets the Current Cell BackgroundColor
                If Not grid.CurCell Is Nothing Then
                    grid.CurCell.BackColor = Color.DarkMagenta
                    grid.CurCell.ForeColor = Color.LightYellow
                End If
        End Select
    End Sub
#End Region

#Region "Grid Buttons"
    ''' <summary>
    ''' Reruns the selected audit with the current inputs.
    ''' </summary>
    Private Sub btn_Process_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Process.Click

        GetSQLValues()
    End Sub

    Private Sub tsb_ExportToExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsb_ExportToExcel.Click
        ' Hands the grid, as it currently stands, to ExcelGridExporter.
        ExcelGridExporter.ExportGrid(IGrid1)
    End Sub


    ''' <summary>
    ''' Reloads the grid for the selected audit, the same as btn_Process.
    ''' </summary>
    Private Sub tdb_Print_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tdb_Print.Click
        GetSQLValues()
    End Sub

#End Region

#Region "Grid Button"
    ''' <summary>
    ''' Ticks every Safe cell, only while the safe-review audit is selected. Any exception, such as
    ''' a missing Safe column, is swallowed without a message.
    ''' </summary>
    Private Sub btnSafe1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSafe1.Click
        Try
            If cmbProcess.SelectedItem = CLs_Update_Safe Then
                For Each row As iGRow In IGrid1.Rows
                    row.Cells("Safe").Value = True
                Next
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unticks every Safe cell under the same conditions as btnSafe1.
    ''' </summary>
    Private Sub btnSafe2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSafe2.Click
        Try
            If cmbProcess.SelectedItem = CLs_Update_Safe Then
                For Each row As iGRow In IGrid1.Rows
                    row.Cells("Safe").Value = False
                Next
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies the Safe choices row by row. After SchemaUpgrader.InitializeSchema, each row with a
    ''' non-blank mySqlVolumn goes to UpgradeDatabase when ticked or to ApplyDatabaseObjects when
    ''' unticked. The result codes listed below add a line to safeReport, and other codes add
    ''' nothing. The grid is then reloaded, which resets the ticks to the HyperLink-based default,
    ''' and the report is shown.
    ''' </summary>
    Private Sub btnSafe3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSafe3.Click
        Dim upgradeError As String = ""
        Dim safeReport As String = ""
        Dim mySqlVolumn As String = ""
        Try

            SchemaUpgrader.InitializeSchema()

            For Each row As iGRow In IGrid1.Rows
                ' Each row must contain a mySqlVolumn column; rows where it is blank are skipped.
                mySqlVolumn = row.Cells("mySqlVolumn").Value.ToString
                If mySqlVolumn.Trim <> "" Then
                    If row.Cells("Safe").Value = True Then
                        'safe update
                        Select Case SchemaUpgrader.UpgradeDatabase(False, mySqlVolumn, upgradeError, "TitaniumGP")
                            Case 1
                                safeReport &= vbCrLf & "Saved: " & mySqlVolumn & "..."
                            Case 2
                                ' Code 2 appends whatever upgradeError holds after the call.
                                safeReport &= vbCrLf & "Saved: " & mySqlVolumn & " remark" & upgradeError & "..."
                            Case 5
                                safeReport &= vbCrLf & "Saved: " & mySqlVolumn & "modules updated to (VN,VT,FA)..."
                        End Select

                    Else
                        'Deleting By Marking Safe=false    
                        Select Case SchemaUpgrader.ApplyDatabaseObjects(False, mySqlVolumn)
                            ' Unticked rows use the second SchemaUpgrader call, and only its codes
                            ' 1 and 2 are reported.
                            Case 1
                                safeReport &= vbCrLf & "Saved: " & mySqlVolumn & " (Changes Saved)..."
                            Case 2
                                safeReport &= vbCrLf & "Saved: " & mySqlVolumn & " (DB Frozen)..."
                        End Select
                    End If
                End If

            Next
            'now reload
            GetSQLValues()
            ' Shows the collected report after the reload, one line per reported row.
            DictionaryAddIn.ShowMessage("Update_Safe:" & vbCrLf & safeReport, "<TITLE 2>", 0, 0, "", Nothing, "0")

        Catch ex As Exception
            ' Only a generic message is shown; the exception text is not included.
            DictionaryAddIn.ShowMessage("Error:", "<TITLE 2>", 0, 0, "", Nothing, "0")
        End Try
    End Sub

#End Region

#Region "Grid Buttons"
    Private Sub tsb_Resize_Click(sender As System.Object, e As System.EventArgs) Handles tsb_Resize.Click
        Try
            ' Reapplies the column sizing, for example after the user has changed column widths or
            ' visibility.
            Format_iGrid1_Columns()

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("  ::" & ex.Message, "Resize Erro", 0, 0, "", Nothing, "0")
        End Try

    End Sub

    ''' <summary>
    ''' Autosizes each column, adds 15 pixels of padding and caps the width at 300. A 120-pixel fit
    ''' becomes 135, while a 295-pixel fit becomes 310 and is cut to 300.
    ''' </summary>
    Private Sub Format_iGrid1_Columns()
        Try
            For Each col1 As iGCol In IGrid1.Cols
                With col1
                    col1.ColHdrStyle.BackColor = Color.LightSlateGray

                    col1.AutoWidth()
                    col1.Width += 15
                    If col1.Width > 300 Then col1.Width = 300
                End With
            Next
            ' A single result column instead spans the grid width less 25 pixels.
            If IGrid1.Cols.Count = 1 Then IGrid1.Cols(0).Width = IGrid1.Width - 25

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("  ::" & ex.Message, "Format_iGrid1_Columns", 0, 0, "", Nothing, "0")
        End Try

    End Sub

#End Region

#Region "iGRid Details Control and Functions"

    Private Sub IGrid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IGrid1.Click
    End Sub

    ''' <summary>
    ''' Only cells whose text has at least 10 characters and begins with the 9-character marker
    ''' _GP_to_TG open details, so a cell holding exactly _GP_to_TG (length 9) is ignored. The
    ''' length guard also keeps Substring(0, 9) from throwing on short values.
    ''' </summary>
    Private Sub IGrid1_CellClick(ByVal sender As System.Object, ByVal e As iGCellClickEventArgs) Handles IGrid1.CellClick

        Dim grid As iGrid = DirectCast(sender, iGrid)
        Dim cell As iGCell = grid.Rows(e.RowIndex).Cells(e.ColIndex)
        Dim row As iGRow = grid.Rows(e.RowIndex)
        If cell.Value IsNot Nothing AndAlso Val(cell.Value.ToString.Trim.Length) > 9 Then 'Make sure we have a minimum size to handle when we want to access it in the below code
            If cell.Value.ToString.Substring(0, 9) = "_GP_to_TG" Then
                ToolStripProgressBar1.Visible = True
                Dim mSql As String
                DictionaryAddIn.EnsureConnected(False)
                LookupHandlers.LoadSecondaryStatus()
                ' The detail template gets the same token substitutions as the main queries before
                ' its parameter is bound.
                mSql = "<SQL 14>"
                mSql = mSql.Replace("[__dateFrom]", DictionaryAddIn.ServerName2) _
                                    .Replace("[__dateTo]", DictionaryAddIn.ServerName2) _
                                    .Replace("[__Str1]", DictionaryAddIn.Space2) _
                                    .Replace("[__Str2]", DictionaryAddIn.Tab2) _
                                    .Replace("[__MyDBO]", DictionaryAddIn.Space2)
                Dim mycmd1 As New SqlCommand(mSql, DictionaryAddIn.Connection)
                ' The window name comes from the clicked row's TGP_WinName column, so the main
                ' result must contain that column.
                If mSql.Contains("[__WinName]") Then mycmd1.Parameters.AddWithValue("[__WinName]", row.Cells("TGP_WinName").Value)

                Dim dt As New DataSet()
                Dim adapter As New SqlDataAdapter(mycmd1)
                IGridDet.Cols.Clear()
                IGridDet.Rows.Clear()
                Try

                    Dim mcnt As Integer = adapter.Fill(dt)
                    IGridDet.BeginUpdate()
                    IGridDet.Header.Appearance = iGControlPaintAppearance.StyleSystem
                    IGridDet.BackgroundImage = Nothing
                    IGridDet.FillWithData(dt.Tables(0))
                    SQLConn.Close()
                    ' Detail columns get 10 pixels of padding and a 250-pixel cap, so a 245-pixel
                    ' fit becomes 250 and a 100-pixel fit becomes 110.
                    For Each col1 As iGCol In IGridDet.Cols
                        With col1
                            col1.ColHdrStyle.BackColor = Color.LightSlateGray

                            col1.AutoWidth()
                            col1.Width += 10
                            If col1.Width > 250 Then col1.Width = 250
                        End With
                    Next
                    IGridDet.EndUpdate()
                    ' IGrid1 is disabled while the detail grid is open; IGridDet_Leave or a click
                    ' on the form re-enables it.
                    IGrid1.Enabled = False
                    IGridDet.Visible = True 'Pull device details on a different popup window
                    IGridDet.Select()
                Catch ex As Exception
                    DictionaryAddIn.ShowMessage(ex.Message & vbCrLf, "<TITLE 3>", 0, 0, "", Nothing, "0")
                    SQLConn.Close()
                    ' On failure the detail grid stays hidden and IGrid1 stays enabled, because
                    ' those steps come after the fill.
                    Exit Sub
                Finally
                    ToolStripProgressBar1.Visible = False
                End Try


            End If
        End If
    End Sub

    ''' <summary>
    ''' Hiding the detail grid when it loses focus re-enables the main grid, undoing the state set
    ''' in IGrid1_CellClick.
    ''' </summary>
    Private Sub IGridDet_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IGridDet.LostFocus, IGridDet.Leave
        IGridDet.Visible = False
        IGrid1.Enabled = True
    End Sub

    Private Sub SecurityAuditForm_MouseClick(ByVal sender As System.Object, ByVal e As MouseEventArgs) Handles Me.MouseClick
        ' This may help us close the details from anywhere we click outside.
        If IGridDet.Visible Then
            IGridDet.Visible = False
            IGrid1.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Handles KeyUp for both boxes and acts only on Enter; sender.Name is resolved at run time.
    ''' </summary>
    Private Sub txtVoucher_PreviewKeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue1.KeyUp, txtValue2.KeyUp
        Dim list As New AutoCompleteStringCollection
        If sender.Name = "txtValue1" Then
            If e.KeyCode = Keys.Enter Then
                ' A case-insensitive match replaces the typed text with the suggestion's own
                ' casing, so typing atvinvoiceentry becomes atvInvoiceEntry when that name is in
                ' the list.
                list = txtValue1.AutoCompleteCustomSource
                For Each suggestion As Object In list
                    If txtValue1.Text.ToUpper.Trim = suggestion.ToString.ToUpper.Trim Then
                        txtValue1.Text = suggestion
                    End If
                Next
                ' With a single input the query runs now; for two-window audits, Enter moves focus
                ' to the second box instead.
                If txtValue2.Visible = False Then
                    GetSQLValues()
                Else

                    txtValue2.Select()
                End If
            End If
        End If
        If sender.Name = "txtValue2" Then
            If e.KeyCode = Keys.Enter Then
                list = txtValue2.AutoCompleteCustomSource
                For Each suggestion As Object In list
                    ' The second box compares exactly, case included, so its text is only ever
                    ' replaced by an identical string.
                    If txtValue2.Text = suggestion Then
                        txtValue2.Text = suggestion
                    End If
                Next
                ' Enter in the second box always runs the query, whether or not a suggestion
                ' matched.
                GetSQLValues()
            End If
        End If

    End Sub

#End Region
End Class
End Namespace
