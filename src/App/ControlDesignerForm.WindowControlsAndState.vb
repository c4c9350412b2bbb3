' Fills the designer form's window-name panel with a fixed list of elastic windows picked by a
' module name, and loads one window's stored state from the database to set up the form's edit
' buttons. AddWindowControls appends controls to flpWindowNames in the order each branch lists
' them. LoadWindowState reads a single row over the shared auxiliary connection, sets
' _selectedIndex and _titleText from it, and enables either the edit-existing or the create-new
' group of buttons. Neither method passes an exception back to its caller.
Namespace App
Partial Class ControlDesignerForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Select Case compares moduleName with each table string in turn and runs only the first
    ''' branch that matches. With the default empty argument, or any name that matches no branch,
    ''' nothing is added. Nothing here clears flpWindowNames first, so any controls already in the
    ''' panel stay ahead of the new ones.
    ''' </summary>
    Private Sub AddWindowControls(Optional ByVal moduleName As String = "")
        ' An exception from CreateElasticWindow or Controls.Add is caught and dropped below.
        ' Controls added before the failure stay in the panel, and the rest of that branch is
        ' skipped.
        Try
            Select Case moduleName
                ' This is the only branch that passes a non-empty second argument to
                ' CreateElasticWindow; the third argument is empty in every call in this method.
                Case StringTable.ReadString(3830380)
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice42, StringTable.ReadString(3956635), ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ExtraChoice1, StringTable.ReadString(3956670), ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice05, StringTable.ReadString(3956727), ""))
                    ' Choice03 and Choice04 get the same table string as their second argument.
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice03, StringTable.ReadString(3956764), ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice04, StringTable.ReadString(3956764), ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey48, StringTable.ReadString(3765693), ""))

                ' This branch adds thirteen windows, each with empty second and third arguments.
                Case StringTable.ReadString(842105)
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice15, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey02, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey03, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey04, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey05, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice14, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice16, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey39, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey40, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey41, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey42, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice49, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice50, "", ""))

                ' A FlowLayoutPanel lays out its controls in the order they are added, so
                ' reordering these twenty-three calls reorders the panel.
                Case StringTable.ReadString(3811560)
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey06, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey23, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey24, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice19, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice18, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey33, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAt, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey32, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey34, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipBf, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAq, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAr, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ExtraChoice2, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey35, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipBe, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice45, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey36, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey52, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey49, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey50, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey51, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey26, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey27, "", ""))

                ' This branch adds sixteen windows; the panel order follows these calls, not the
                ' names of the keys.
                Case StringTable.ReadString(3811581)
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey17, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey18, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey20, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey22, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey21, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey45, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey19, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey16, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAh, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAd, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAe, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAi, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAf, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAg, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey44, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipBn, "", ""))

                ' This branch adds five windows.
                Case StringTable.ReadString(3934260)
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey10, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey08, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey07, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey09, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ExtraChoice3, "", ""))

                Case StringTable.ReadString(88143)
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAm, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAj, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAk, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ExtraChoice4, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAn, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleSkipAo, "", ""))

                ' This branch adds only two windows.
                Case StringTable.ReadString(3811615)
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice56, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice57, "", ""))

                Case StringTable.ReadString(3827338)
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey37, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey38, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice53, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice54, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.Choice55, "", ""))

                ' This branch adds four windows, starting with ScreenTitleMain.
                Case StringTable.ReadString(3718939)
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.ScreenTitleMain, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey01, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey11, "", ""))
                    flpWindowNames.Controls.Add(CreateElasticWindow(DictionaryAddIn.MessageKey47, "", ""))

            End Select
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Looks up the stored record for windowName and moves the form into one of two button states.
    ''' One state is for a window that already has data to edit; the other is for one that still
    ''' needs to be created. If the query returns no row, _selectedIndex, _titleText and every
    ''' button keep their previous values.
    ''' </summary>
    Private Sub LoadWindowState(ByVal windowName As String)


        Dim cmd As New SqlClient.SqlCommand
        ' The reader stays Nothing until ExecuteReader returns. This lets the Finally block tell
        ' whether there is a reader to close when an earlier step has thrown.
        Dim reader As SqlClient.SqlDataReader
        ' step_counter holds a progress marker from the string table and is updated before each
        ' stage. The Catch appends it to the message title, which shows whether a failure came
        ' during query building, reading, or loading the fields.
        Dim step_counter As String = StringTable.ReadString(3956811)
        Dim SQLQuery As String

        Try
            step_counter = StringTable.ReadString(3956811)

            ' Single quotes in the name are doubled so the name stays inside a SQL string literal.
            ' For example, ab'c becomes ab''c, and the query text is split around the name by the
            ' two table strings.
            SQLQuery = StringTable.ReadString(3956824) & Replace(windowName, "'", "''") & StringTable.ReadString(3956960)

            ' The connection is prepared before AuxConnection is attached to the command; if this
            ' throws, the reader is still Nothing when Finally runs.
            DictionaryAddIn.EnsureConnected(False)

            cmd.Connection = DictionaryAddIn.AuxConnection
            cmd.CommandText = SQLQuery
            cmd.CommandType = CommandType.Text
            reader = cmd.ExecuteReader

            step_counter = StringTable.ReadString(3958928)
            ' Only the first row is read; any further rows are ignored.
            If reader.Read Then
                ' The column is compared with the same table string that the Else branch stores in
                ' _titleText. A row carrying that marker is therefore handled exactly like a reset
                ' to the defaults.
                If reader.Item(StringTable.ReadString(3958941)) <> StringTable.ReadString(96689) Then
                    step_counter = StringTable.ReadString(3958960)

                    ' Both values come straight from the row and are converted implicitly to the
                    ' fields' types. A value that cannot be converted raises an exception, which
                    ' the Catch reports with the step marker set just above.
                    _selectedIndex = reader.Item(StringTable.ReadString(3958973))
                    _titleText = reader.Item(StringTable.ReadString(3958996))

                    ' Edit-existing state: creating and removing are off, while saving and editing
                    ' are on. Cancel, ShowSQL and Refresh are enabled in both branches.
                    btnEDT_CreateElasticWindow.Enabled = False
                    btnEDT_SaveChanges.Enabled = True
                    btnEDT_Cancel.Enabled = True
                    btnEDT_Edit.Enabled = True
                    btnEDT_Remove.Enabled = False
                    btnEDT_ShowSQL.Enabled = True
                    btnEDT_Refresh.Enabled = True
                Else
                    step_counter = StringTable.ReadString(3959015)

                    ' Create-new state: the index resets to 0 and the title takes the marker
                    ' string that the comparison above tests for.
                    _selectedIndex = 0
                    _titleText = StringTable.ReadString(96689)

                    ' This is the reverse of the other branch: create and remove are enabled, and
                    ' save and edit are disabled.
                    btnEDT_CreateElasticWindow.Enabled = True
                    btnEDT_SaveChanges.Enabled = False
                    btnEDT_Cancel.Enabled = True
                    btnEDT_Edit.Enabled = False
                    btnEDT_Remove.Enabled = True
                    btnEDT_ShowSQL.Enabled = True
                    btnEDT_Refresh.Enabled = True
                End If
            End If

            ' This final marker is only reached when every step above has succeeded.
            step_counter = StringTable.ReadString(3959028)

        Catch ex As Exception
            ' The message shows the exception text after a table string, and the title ends with
            ' the last step marker reached. The message is drawn in red.
            DictionaryAddIn.ShowMessage(StringTable.ReadString(3959041) & ex.Message, StringTable.ReadString(3959078) & step_counter, 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(115380))
        Finally
            ' The reader is closed and the command disposed whether or not an exception occurred.
            ' The connection itself is not closed here.
            If reader IsNot Nothing Then reader.Close()
            cmd.Dispose()
        End Try

    End Sub


End Class
End Namespace
