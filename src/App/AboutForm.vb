' Shows a diagnostics text for the add-in when the form loads and offers a button to view the
' session log. The Load handler builds one multi-statement SQL batch and runs it on the add-in's
' shared connection. From the results it keeps only rows that carry user and status columns. It
' then adds build, host, culture, license, module-flag and timer details taken from
' DictionaryAddIn and the Dynamics globals. All text is gathered into one string and given to the
' rich-text box in a single assignment. Any failure along the way is written to the session log
' instead of being shown.
Imports System.Reflection
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Shell
Imports System.Data.SqlClient

Namespace App
Partial Friend Class AboutForm
    ''' <summary>
    ''' These three fields are set when the form instance is built, before Load runs. The module
    ''' name is that of the host executable, not of this assembly.
    ''' </summary>
    Dim currentProcess As Process = Process.GetCurrentProcess
    Dim strProcessName As String = currentProcess.MainModule.ModuleName

    ''' <summary>
    ''' True when the host module name contains the substring given here. The match is
    ''' case-sensitive and also succeeds if extra text surrounds it.
    ''' </summary>
    Dim bIsGP As Boolean = strProcessName.Contains("Dynamics.exe")

    ''' <summary>
    ''' The text is built in a fixed order: header, query rows, then runtime state. It only reaches
    ''' the box if every step succeeds.
    ''' </summary>
    Private Sub displayform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The SQL statements are joined with spaces and no semicolons, so SQL Server runs them
            ' as one batch that returns several result sets. Each subquery narrows the company by
            ' matching the trimmed ServerName2 against SMCompanySetup.interid.
            Dim strSql As String = "SELECT i.icDecimals, c.ncDecimals " & _
                                        "FROM ICSetup i, SMCompanySetup c " & _
                                        "WHERE i.interid = '" & DictionaryAddIn.ServerName2.Trim & "' " & _
                                        "AND c.CompanyID = (SELECT CompanyID FROM SMCompanySetup WHERE interid = '" & DictionaryAddIn.ServerName2.Trim & "') "
            strSql &= "SELECT c.POAFlag " & _
                        "FROM CM_Setup c " & _
                        "WHERE c.CompanyID = (SELECT CompanyID FROM SMCompanySetup WHERE interid = '" & DictionaryAddIn.ServerName2.Trim & "') "
            strSql &= "SELECT CurrencyId FROM MC00100 " & _
                      "WHERE FunctionalCurrency = 1 " & _
                        "AND CompanyID = (SELECT CompanyID FROM SMCompanySetup WHERE interid = '" & DictionaryAddIn.ServerName2.Trim & "') " & _
                      "SELECT DEX_ROW_ID FROM SY00700 " & _
                      "WHERE INTERID = '" & DictionaryAddIn.ServerName2 & "' " & _
                        "AND QUERY_TYPE = 'SETUP' " & _
                        "AND QUERY_TYPE2 = 'VELVETIA_VOID_SPLIT_AP_BP' " & _
                      DictionaryAddIn.ServerName2.Trim & StringTable.ReadString(3793158) & _
                      DictionaryAddIn.ServerName2.Trim & StringTable.ReadString(885994) & _
                      DictionaryAddIn.CompanyId.ToString & StringTable.ReadString(3793468) & _
                      Dynamics.Globals.FunctionalCurrency.Value.Trim & StringTable.ReadString(3793860) & _
                      DictionaryAddIn.ServerName2.Trim & StringTable.ReadString(3794212) & _
                      DictionaryAddIn.ServerName2.Trim & StringTable.ReadString(3794488) & _
                      DictionaryAddIn.ServerName2.Trim & StringTable.ReadString(3794988) & _
                      If(DatabaseQueries.HasAnyRecords(), StringTable.ReadString(10623), StringTable.ReadString(10595)) & StringTable.ReadString(3795280) & _
                      DictionaryAddIn.ServerName2.Trim & StringTable.ReadString(3796448) & _
                      DictionaryAddIn.ServerName2.Trim & StringTable.ReadString(3796543) & _
                      DictionaryAddIn.ServerName2.Trim & StringTable.ReadString(3796448) & _
                      DictionaryAddIn.ServerName2.Trim & StringTable.ReadString(3796903)

            DirectCast(Me, Form).BackColor = Color.White

            ' Horizontal DPI of the form's surface, for example 96 at 100% scaling or 144 at 150%.
            ' It is printed near the end of the text.
            Dim intDpi As Integer
            ' Using disposes the Graphics object right after DpiX is read, so the device context
            ' is not held while the query runs.
            Using gr As Graphics = Me.CreateGraphics()
                intDpi = CInt(gr.DpiX)
            End Using

            Dim aboutQueryCommand As New SqlClient.SqlCommand
            Dim rdrSta As SqlClient.SqlDataReader
            Dim strWarningMsg As String = ""

            ' The connection must be open before ExecuteReader. The command borrows
            ' DictionaryAddIn.Connection and does not own it.
            DictionaryAddIn.EnsureConnected(False)

            With aboutQueryCommand
                .CommandType = CommandType.Text
                .CommandText = strSql
                ' The timeout is in seconds, so the whole batch may run for up to 160 seconds
                ' before SqlCommand raises a timeout.
                .CommandTimeout = 160
                .Connection = DictionaryAddIn.Connection
                ' If ExecuteReader throws, rdrSta is still Nothing and the inner Try has not
                ' begun. The exception goes straight to the outer Catch.
                rdrSta = .ExecuteReader
            End With

            Try
                strWarningMsg = "Titanium Home" & ControlChars.CrLf
                strWarningMsg &= "Version: " & Assembly.GetExecutingAssembly().GetName().Version.ToString & ControlChars.CrLf

                strWarningMsg &= "Built by: " & ImageResources.TGPforGP.ToString & ControlChars.CrLf

                strWarningMsg &= "Launch path is: " & Microsoft.Dexterity.Applications.Dynamics.Forms.SyVisualStudioHelper.Functions.DexPathGetForApp.Invoke(5S).ToString & ControlChars.CrLf

                ' The first result set is handled before NextResult is called, so every set in the
                ' batch is checked. For a batch of four selects, NextResult returns True three
                ' times and then False.
                Do
                    ' Result sets that lack either USERID or STATUS2 are skipped without being
                    ' read. NextResult throws away their rows.
                    If DictionaryAddIn.HasColumn(rdrSta, "USERID") AndAlso DictionaryAddIn.HasColumn(rdrSta, "STATUS2") Then
                        While rdrSta.Read
                            ' RTrim strips the padding that fixed-width char columns return. A
                            ' NULL in either column makes CStr throw, which ends the load in the
                            ' outer Catch.
                            strWarningMsg &= " User: " & RTrim(CStr(rdrSta("USERID"))) & ", Status " & RTrim(CStr(rdrSta("STATUS2"))) & ControlChars.CrLf
                        End While
                    End If
                Loop While rdrSta.NextResult

            Finally
                ' Closing the reader in Finally frees the shared connection for later commands
                ' even when reading fails. The connection itself is left open for the rest of the
                ' add-in.
                rdrSta.Close()
                aboutQueryCommand.Dispose()
            End Try

            strWarningMsg &= "  Current Culture: " & System.Globalization.CultureInfo.CurrentCulture.ToString & ControlChars.CrLf

            ' MaxNumberUserInSystem is read as an array. Index 0 is printed as the system-level
            ' limit and index 1 as the company-level limit.
            strWarningMsg &= "  Max User/s allowed in SYS level: " & Dynamics.Globals.MaxNumberUserInSystem.Value(0).ToString.Trim & ControlChars.CrLf
            strWarningMsg &= "  Max User/s allowed in CMP level: " & Dynamics.Globals.MaxNumberUserInSystem.Value(1).ToString.Trim & ControlChars.CrLf
            strWarningMsg &= "  Language ID: " & Dynamics.Globals.LanguageId.Value.ToString.Trim & ControlChars.CrLf

            ' Each of these lines pairs a string-table label with one of two string-table values,
            ' chosen by a boolean on DictionaryAddIn.
            strWarningMsg &= StringTable.ReadString(3799920) & If(DictionaryAddIn.FixedAssetsEnabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800024) & If(DictionaryAddIn.AnalyticalAccountingEnabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800107) & If(DictionaryAddIn.ModuleEnabled3, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800190) & If(DictionaryAddIn.FieldServiceEnabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800273) & If(DictionaryAddIn.CustomerNotesEnabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800356) & If(DictionaryAddIn.ModuleEnabled6, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800439) & If(DictionaryAddIn.Initialized, StringTable.ReadString(3800522), StringTable.ReadString(3800003)) & ControlChars.CrLf
            ' From here on, each line prints two choices: one from a FlagBit property and one from
            ' the matching feature property. The two are joined by a shared separator string.
            strWarningMsg &= StringTable.ReadString(3800531) & If(DictionaryAddIn.FlagBit0, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.CanAddMenuHandlers, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800659) & If(DictionaryAddIn.FlagBit1, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.DeferredFlag, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800742) & If(DictionaryAddIn.FlagBit2, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.LookupMenuEnabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800825) & If(DictionaryAddIn.FlagBit3, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.Feature3Enabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800908) & If(DictionaryAddIn.FlagBit4, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.Feature4Enabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3800991) & If(DictionaryAddIn.FlagBit6, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.Feature6Enabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3801074) & If(DictionaryAddIn.FlagBit7, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.Feature7Enabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3801157) & If(DictionaryAddIn.FlagBit11, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.FlagsRoleAllowed, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3801240) & If(DictionaryAddIn.FlagBit10, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.Feature10Enabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3801323) & If(DictionaryAddIn.FlagBit8, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.DynamicTabEnabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3801406) & If(DictionaryAddIn.FlagBit9, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.IsEnabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3801489) & If(DictionaryAddIn.FlagBit5, StringTable.ReadString(3800633), StringTable.ReadString(3800614)) & StringTable.ReadString(3800654) & If(DictionaryAddIn.Feature5Enabled, StringTable.ReadString(818681), StringTable.ReadString(3800003)) & ControlChars.CrLf

            ' Timer intervals are in milliseconds, so dividing by 1000 and then 60 gives minutes.
            ' For example, 300000 becomes 5, formatted with the string-table format. The /
            ' operator yields a Double, so partial minutes are kept.
            strWarningMsg &= "  tmrTGPCommand Is enabled --Tmr_--Minutes--? " & If(DictionaryAddIn.tmrTGPCommand.Enabled, StringTable.ReadString(818681), StringTable.ReadString(108748)) & StringTable.ReadString(3801655) & (DictionaryAddIn.tmrTGPCommand.Interval / 1000 / 60).ToString(StringTable.ReadString(3801678)) & StringTable.ReadString(3801683)
            strWarningMsg &= "  tmrDayClose Is enabled? " & If(DictionaryAddIn.tmrDayClose.Enabled, StringTable.ReadString(818681), StringTable.ReadString(108748)) & StringTable.ReadString(3801655) & (DictionaryAddIn.tmrDayClose.Interval / 1000 / 60).ToString(StringTable.ReadString(3801678)) & StringTable.ReadString(3801683)
            strWarningMsg &= "  tmrDayChange Is enabled? " & If(DictionaryAddIn.tmrDayChange.Enabled, StringTable.ReadString(818681), StringTable.ReadString(108748)) & StringTable.ReadString(3801655) & (DictionaryAddIn.tmrDayChange.Interval / 1000 / 60).ToString(StringTable.ReadString(3801678)) & StringTable.ReadString(3801683)

            ' The client name and the Dynamics UserName global are printed together on one line.
            strWarningMsg &= "  Current User is: " & DictionaryAddIn.ClientName & " I.P.: " & Dynamics.Globals.UserName.Value.Trim & ControlChars.CrLf

            strWarningMsg &= StringTable.ReadString(3801982) & If(DictionaryAddIn.IsAdminBypass, StringTable.ReadString(3802106), StringTable.ReadString(3802065)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3802139) & If(DictionaryAddIn.IsDebugMode, StringTable.ReadString(3802253), StringTable.ReadString(3802222)) & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3802272) & If(LookupHandlers.IsComObjectAvailable(), StringTable.ReadString(3802380), StringTable.ReadString(3802355)) & ControlChars.CrLf
            ' This line prints the DPI value read at the start of the handler.
            strWarningMsg &= "  Is DEX_ROW_ID ADV_VOID_SPLITS1? " & intDpi.ToString & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3802494) & DictionaryAddIn.StatusValue.ToString & ControlChars.CrLf
            strWarningMsg &= StringTable.ReadString(3802577)
            ' The lines are plain text joined with CrLf, so they are shown as plain text.
            rtAboutMsg.Text = strWarningMsg

        Catch ex As Exception
            ' Only the exception message is logged. Because the box is assigned only after all
            ' text is built, a failure leaves it without this handler's text.
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(3802630), "exe file name.exe", "", ex.Message())
        End Try

        ' In VB.NET a Catch block also fills the legacy Err object, so it is reset here before the
        ' handler returns.
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Closing the form ends the dialog. No state from the diagnostics text is kept.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnLoadLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadLog.Click
        ' Shows a prefix label followed by the session log accumulated in
        ' DictionaryAddIn.SessionLogText, using string-table entries for the prompt, title and
        ' button text.
        Dim bResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3802682) & DictionaryAddIn.SessionLogText, StringTable.ReadString(3802703), 0, 0, "", Nothing, StringTable.ReadString(12546))
    End Sub

End Class
End Namespace
