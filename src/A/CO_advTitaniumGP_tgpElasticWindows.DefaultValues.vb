' Fills the fields of one tab page of an elastic form with values looked up for each control. The
' walker finds the tab page by name inside the form's "MainPanel" and visits the controls of that
' page's first child. Each tagged text box or rich text box gets its text from the default-value
' lookup, and each tagged link label gets its text from the link-label lookup. Both lookups
' receive the form's six key name and value pairs. The default-value lookup starts from a text
' box's stored default, runs the control's SQL script on the shared connection, and returns the
' first column of the first row.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows


    Public Shared Sub CO_DisplayRecord_GetAllDefaultValues(ByVal ParentForm As CO_advTitaniumGP_frmElastic, ByVal ParentTabPage As String)
        Dim CURRENT As Object = Nothing


        Try

            ' Any exception ends the loop and is swallowed, and controls after that point keep
            ' their current text. Causes include a missing panel, tab page or child, or a control
            ' whose Tag is Nothing.
            For Each CURRENT In CType(CType(CType(ParentForm, System.Windows.Forms.Form).Controls.Item("MainPanel"), System.Windows.Forms.Control).Controls.Item(ParentTabPage).Controls.Item(0), System.Windows.Forms.Control).Controls
                ' A rich text box matches neither type branch inside the lookup, so it has no
                ' script and receives an empty string.
                If CURRENT.GetType() Is GetType(daltaDex.advTextBox) Or CURRENT.GetType() Is GetType(System.Windows.Forms.RichTextBox) Then
                    If CURRENT.Tag.ToString <> "" Then
                        CURRENT.Text = CO_DisplayRecord_GetDefaultValue(CType(CURRENT, System.Windows.Forms.Control), ParentForm.CO_KeyName1, ParentForm.CO_Key1, ParentForm.CO_KeyName2, ParentForm.CO_Key2, ParentForm.CO_KeyName3, ParentForm.CO_Key3, ParentForm.CO_KeyName4, ParentForm.CO_Key4, ParentForm.CO_KeyName5, ParentForm.CO_Key5, ParentForm.CO_KeyName6, ParentForm.CO_Key6)
                    End If
                End If
                If CURRENT.GetType Is GetType(daltaDex.advLinkLabel) Then
                    If CURRENT.Tag.ToString <> "" Then
                        CURRENT.Text = CO_DisplayRecord_GetLinkLabelValue(CType(CURRENT, daltaDex.advLinkLabel), ParentForm.CO_KeyName1, ParentForm.CO_Key1, ParentForm.CO_KeyName2, ParentForm.CO_Key2, ParentForm.CO_KeyName3, ParentForm.CO_Key3, ParentForm.CO_KeyName4, ParentForm.CO_Key4, ParentForm.CO_KeyName5, ParentForm.CO_Key5, ParentForm.CO_KeyName6, ParentForm.CO_Key6)
                    End If
                End If

            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For an advTextBox with DefaultValue "10", a script that returns no rows yields "10", a NULL
    ''' first column yields "", and 25 yields "25". An advCheckBox has no default, so it starts from
    ''' "".
    ''' </summary>
    Public Shared Function CO_DisplayRecord_GetDefaultValue(ByVal FindControl As System.Windows.Forms.Control, ByVal Key1Name As String, ByVal Key1Value As String, ByVal Key2Name As String, ByVal Key2Value As String, ByVal Key3Name As String, ByVal Key3Value As String, ByVal Key4Name As String, ByVal Key4Value As String, ByVal Key5Name As String, ByVal Key5Value As String, ByVal Key6Name As String, ByVal Key6Value As String) As String
        Dim cSQLControl As New daltaDex.advTextBox
        Dim Returned As String
        Dim Command1 As SqlClient.SqlCommand
        Dim DataRead As SqlClient.SqlDataReader = Nothing
        Dim SqlScript As String = ""
        Dim LoadValue As String = ""
        If FindControl.GetType Is GetType(daltaDex.advTextBox) Then
            cSQLControl = CType(FindControl, daltaDex.advTextBox)
            If cSQLControl.DefaultValue <> "" = True Then
                LoadValue = cSQLControl.DefaultValue
            End If
            SqlScript = cSQLControl.SQLScript
        End If
        If FindControl.GetType Is GetType(daltaDex.advCheckBox) Then
            ' The check box is kept in the shared CO_cCheckBox field so the handler call after the
            ' query can use it.
            CO_cCheckBox = CType(FindControl, daltaDex.advCheckBox)
            SqlScript = CO_cCheckBox.SQLScript
        End If

        ' The script is normalised to "" so that the Trim call below cannot fail on Nothing.
        If SqlScript Is Nothing Then SqlScript = ""

        Try

            If SqlScript.Trim <> "" = True Then
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
                Command1 = New SqlClient.SqlCommand
                Command1.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon1
                Command1.CommandType = CommandType.Text
                Command1.CommandText = SqlScript
                ' A key is bound only when its name is non-blank and the script mentions its
                ' parameter, matched without regard to case. The bound value is the key value, not
                ' the key name.
                If Key1Name.Trim <> "" = True And SqlScript.ToUpper.Contains("@KEY1NAME") = True Then
                    Command1.Parameters.AddWithValue("@Key1Name", Key1Value)
                End If
                If Key2Name.Trim <> "" = True And SqlScript.ToUpper.Contains("@KEY2NAME") = True Then
                    Command1.Parameters.AddWithValue("@Key2Name", Key2Value)
                End If
                If Key3Name.Trim <> "" = True And SqlScript.ToUpper.Contains("@KEY3NAME") = True Then
                    Command1.Parameters.AddWithValue("@Key3Name", Key3Value)
                End If
                If Key4Name.Trim <> "" = True And SqlScript.ToUpper.Contains("@KEY4NAME") = True Then
                    Command1.Parameters.AddWithValue("@Key4Name", Key4Value)
                End If
                If Key5Name.Trim <> "" = True And SqlScript.ToUpper.Contains("@KEY5NAME") = True Then
                    Command1.Parameters.AddWithValue("@Key5Name", Key5Value)
                End If
                If Key6Name.Trim <> "" = True And SqlScript.ToUpper.Contains("@KEY6NAME") = True Then
                    Command1.Parameters.AddWithValue("@Key6Name", Key6Value)
                End If

                ' Only column 0 of the first row is read. Any other rows and columns are ignored.
                DataRead = Command1.ExecuteReader
                If DataRead.Read = True Then
                    If DataRead.HasRows = True Then
                        If IsDBNull(DataRead.Item(0)) = True Then
                            LoadValue = ""
                        Else
                            LoadValue = DataRead.Item(0)
                        End If
                    End If
                End If
                DataRead.Close()
                ' The handler runs only when a script was executed. The window-status flag is
                ' cleared immediately before each call.
                If FindControl.GetType Is GetType(daltaDex.advTextBox) Then
                    CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = False
                    CO_AdditionalField_TextChanged(cSQLControl, New System.EventArgs)
                End If
                If FindControl.GetType Is GetType(daltaDex.advCheckBox) Then
                    CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = False
                    CO_AdditionalField_TextChanged(CO_cCheckBox, New System.EventArgs)
                End If
            End If
        Catch ex As Exception
            ' Errors are reported with code COA-00010 and the script held by the text-box
            ' variable. The helper's return value is ignored.
            If CO_advTitaniumGP_TitaniumGP.CO_advMessage(vbCrLf & vbCrLf & "COA-00010 Default Value : " & ex.Message & vbCrLf & "SqlScript: " & cSQLControl.SQLScript) = True Then
            End If
        Finally
            ' The reader is closed here if an exception left it open. LoadValue is returned in
            ' every case, so after a failure the caller gets whatever value was set before the
            ' error.
            If DataRead IsNot Nothing AndAlso Not DataRead.IsClosed Then DataRead.Close()
            Returned = LoadValue
        End Try
        Return Returned
    End Function
End Class
End Namespace
