' Reads and writes per-object settings kept as SQL Server extended properties, and shows a stored
' procedure's description in a label. CO_GetSettings and CO_SaveSettings share the CO_SQLLibAppSet
' object: the first fills its fields from properties named after them, and the second writes the
' same fields back under the same names. Both need CO_SQLLibAppSet.CO_ObjectName set first, and
' both pass the upper-cased object type found by CO_GetObjectType. Flags are stored as the text
' "Yes" or "No". CO_PropertyGrid1 is refreshed around each load and save.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports Vb = Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLLibrary
  Inherits System.Windows.Forms.Form
#Region " [ Private Member Variables and Objects] "
#End Region


#Region " [ Procedures / Functions ] "

#Region "[ Sql PropertyGrid ]"

#Region "[ Get Procedure Description]"
  ''' <summary>
  ''' Fills CO_lblDesccription with the object-level description of the named object, or leaves it
  ''' empty when nothing matches or the query fails.
  ''' </summary>
  Private Sub CO_GetSPDescription(ByVal procedureName As String)
    Dim sSql As String
    Dim CO_SqlDescription As New SqlCommand
    Dim readerObj As SqlClient.SqlDataReader
    readerObj = Nothing
    ' The label is cleared before the query, so a missing row or an exception leaves it blank
    ' rather than showing the previous object's text.
    CO_lblDesccription.Text = ""
    Try
      ' The left join keeps the object's row even with no extended property, and isnull turns that
      ' into ''. minor_id = 0 keeps only properties on the object itself, not on its columns or
      ' parameters. Only the first matching row is read.
      sSql = "Select SP.name [Name],isnull(cast(SEP.value as varchar(4000)),'') [Description]" _
      & " From Sysobjects SP left join sys.extended_properties SEP" _
      & " On SP.id = SEP.major_id And SEP.minor_id = 0" _
      & " Where SP.name = @Name"
      CO_SqlDescription.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
      CO_SqlDescription.CommandText = sSql
      CO_SqlDescription.CommandType = CommandType.Text
      ' A Nothing name is sent as an empty string, so the parameter always carries a value; an
      ' empty name simply matches no object.
      CO_SqlDescription.Parameters.AddWithValue("@Name", If(procedureName, ""))
      readerObj = CO_SqlDescription.ExecuteReader
      If readerObj.Read Then
        ' Because the label was just cleared, appending here in effect sets it to the description.
        CO_lblDesccription.Text = CO_lblDesccription.Text + CStr(readerObj("Description"))
      End If
      readerObj.Close()
    Catch ex As Exception
      ' Any error is reported in a message box and the label stays empty; the Exit Sub on OK ends
      ' the routine as it would end anyway.
      If CO_advMessage("Error " & ex.Message & ". " & vbCrLf, _
                     "Error in CO_Get SP Description Function", _
                     MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                     MsgBoxResult.Ok, "") = MsgBoxResult.Ok Then Exit Sub

    End Try
  End Sub
#End Region

#Region " [ Get AppSettings ] "
  ''' <summary>
  ''' Loads every setting of the current object from its extended properties into CO_SQLLibAppSet.
  ''' If the name is Nothing or the object type comes back blank, it returns early and leaves all
  ''' fields as they were.
  ''' </summary>
  Private Sub CO_GetSettings()
    Try
      If CO_SQLLibAppSet.CO_ObjectName Is Nothing Then Exit Sub
      ' The type is looked up first because every later read passes it upper-cased to
      ' CO_GetExtendedProperty.
      CO_SQLLibAppSet.CO_SQLObjectType = CO_GetObjectType(CO_SQLLibAppSet.CO_ObjectName)
      If CO_SQLLibAppSet.CO_SQLObjectType.Trim = "" Then Exit Sub
      ' Flag rule used for each Yes/No setting: the stored text is trimmed and upper-cased and
      ' compared with "YES". So "Yes" or " yes " gives True, while "No", "" or any other text
      ' gives False.
      CO_SQLLibAppSet.CO_SeparateThread = IIf(CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                                             "CO_SeparateThread", _
                                             CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "").ToUpper.Trim = "YES", True, False)
      CO_SQLLibAppSet.CO_RollBackCheckbox = IIf(CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                                  "CO_RollBackCheckbox", _
                                  CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "").ToUpper.Trim = "YES", True, False)


      ' Val reads the leading number of the stored text: "30" gives 30, "15s" gives 15, and "" or
      ' "abc" gives 0. A missing timeout therefore loads as 0.
      CO_SQLLibAppSet.CO_Timeout = Val(CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                          "CO_Timeout", _
                          CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, ""))
      CO_SQLLibAppSet.CO_RunMaxEvery = Val(CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                           "CO_RunMaxEvery", _
                           CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, ""))
      ' Text settings such as this one are copied exactly as returned, with no trimming or case
      ' change.
      CO_SQLLibAppSet.CO_NotifyWhenExecute = CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                                     "CO_NotifyWhenExecute", _
                                     CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SQLLibAppSet.CO_Enabled = IIf(CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                    "CO_Enabled", _
                    CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "").ToUpper.Trim = "YES", True, False)
      CO_SQLLibAppSet.CO_Author = CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                               "Author", _
                               CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SQLLibAppSet.CO_Title = CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                         "Title", _
                         CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SQLLibAppSet.CO_Category = CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "Category", _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SQLLibAppSet.CO_Description = CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                               "Description", _
                               CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SQLLibAppSet.CO_Keywords = CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                             "Keywords", _
                             CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")

      CO_SQLLibAppSet.CO_AutoSave = IIf(CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                  "CO_AutoSave", _
                  CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "").ToUpper.Trim = "YES", True, False)
      CO_SQLLibAppSet.CO_IncludeSQLScript = IIf(CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                             "CO_IncludeSQLScript", _
                             CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "").ToUpper.Trim = "YES", True, False)

      CO_SQLLibAppSet.CO_MultiValueParam = IIf(CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                          "CO_MultiValueParam", _
                           CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "").ToUpper.Trim = "YES", True, False)
      CO_SQLLibAppSet.CO_Path = CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                     "CO_Path", _
                     CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SQLLibAppSet.CO_ScriptVersion = CO_GetExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                             "CO_ScriptVersion", _
                             CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")

      ' Refreshes the grid so it shows the values just loaded.
      CO_PropertyGrid1.Refresh()

    Catch ex As Exception
      ' The grid is refreshed on failure as well, so it shows whatever fields were filled before
      ' the error.
      CO_PropertyGrid1.Refresh()
      CO_advMessage("Error " & ex.Message & ". " & vbCrLf, _
                    "Error in CO_Get Settings Function", _
                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                    MsgBoxResult.Ok, "")
    End Try
  End Sub
#End Region

#Region " [ Save AppSettings ] "
  ''' <summary>
  ''' Writes each CO_SQLLibAppSet field back to the object's extended property of the same name. The
  ''' result is what CO_GetSettings reads, so a load right after a save returns the same values.
  ''' </summary>
  Private Sub CO_SaveSettings()

    Try
      ' Without an object name there is nothing to save to, so nothing is written and
      ' CO_SettingsChanged keeps its value.
      If CO_SQLLibAppSet.CO_ObjectName Is Nothing Then Exit Sub
      CO_PropertyGrid1.Refresh()
      ' Flags are written as "Yes" or "No", matching the "YES" test in CO_GetSettings. For
      ' example, a True CO_SeparateThread is saved as "Yes" and loads back as True.
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "CO_SeparateThread", _
                              IIf(CO_SQLLibAppSet.CO_SeparateThread, "Yes", "No"), _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "CO_RollBackCheckbox", _
                              IIf(CO_SQLLibAppSet.CO_RollBackCheckbox, "Yes", "No"), _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")

      ' Numbers are written with ToString, so a timeout of 30 is stored as "30" and Val turns it
      ' back into 30 on load.
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "CO_Timeout", _
                              CO_SQLLibAppSet.CO_Timeout.ToString, _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "CO_RunMaxEvery", _
                              CO_SQLLibAppSet.CO_RunMaxEvery.ToString, _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      ' Text settings are saved unchanged and read back unchanged.
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "CO_NotifyWhenExecute", _
                              CO_SQLLibAppSet.CO_NotifyWhenExecute, _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "CO_Enabled", _
                              IIf(CO_SQLLibAppSet.CO_Enabled, "Yes", "No"), _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "Author", _
                              CO_SQLLibAppSet.CO_Author, _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "Title", _
                              CO_SQLLibAppSet.CO_Title, _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "Category", _
                              CO_SQLLibAppSet.CO_Category, _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "Keywords", _
                              CO_SQLLibAppSet.CO_Keywords, _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "Description", _
                              CO_SQLLibAppSet.CO_Description, _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")


      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "CO_AutoSave", _
                              IIf(CO_SQLLibAppSet.CO_AutoSave, "Yes", "No"), _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")

      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "CO_IncludeSQLScript", _
                              IIf(CO_SQLLibAppSet.CO_IncludeSQLScript, "Yes", "No"), _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")


      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "CO_MultiValueParam", _
                              IIf(CO_SQLLibAppSet.CO_MultiValueParam, "Yes", "No"), _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                             "CO_Path", _
                             CO_SQLLibAppSet.CO_Path, _
                             CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")

      CO_SaveExtendedProperty(CO_SQLLibAppSet.CO_ObjectName, _
                              "CO_ScriptVersion", _
                              CO_SQLLibAppSet.CO_ScriptVersion, _
                              CO_SQLLibAppSet.CO_SQLObjectType.ToUpper, "")
      ' The changed flag is cleared only after every write has returned. If any write throws, the
      ' routine jumps to the catch, the flag keeps its value, and the remaining properties are not
      ' written.
      CO_SQLLibAppSet.CO_SettingsChanged = False

    Catch ex As Exception
      ' Save errors are shown in a message box and are not passed to the caller.
      CO_advMessage("Error " & ex.Message & ". " & vbCrLf, _
                    "Error in CO_Save Settings Function", _
                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                    MsgBoxResult.Ok, "")
    End Try
  End Sub
#End Region

#End Region

#End Region


End Class
End Namespace
