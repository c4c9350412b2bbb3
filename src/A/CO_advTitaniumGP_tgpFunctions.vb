Imports System.Data.SqlClient
Imports System.Drawing
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Dexterity.Applications
Imports System.Security.Cryptography
Imports Microsoft.Dexterity

Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions

    ''' <summary>
    ''' Shared, so one provider instance serves every caller of this class for the life of the
    ''' process.
    ''' </summary>
    Shared CO_TripleDesDwn As New TripleDESCryptoServiceProvider
    Shared CO_TripleDesReg As New TripleDESCryptoServiceProvider

    ''' <summary>
    ''' Looks up one stored property value by object type, object id and property name, and returns
    ''' it. It returns an empty string when the record is not found or on any other table error, so
    ''' a caller cannot tell a missing entry from an empty stored value. The table is closed on both
    ''' paths.
    ''' </summary>
    Public Shared Function CO_GetDUOSValue(ByVal sObjectType As String, ByVal sObjectId As String, ByVal sPropertyName As String) As String
        Dim oTable As SyUserObjectStoreTable
        Dim sValue As String
        Dim err As TableError
        Dim result As String

        'We need to have the table reference.
        oTable = Dynamics.Tables.SyUserObjectStore
        ' Index 3 is used for this lookup. Get reads the record without locking it, because the
        ' value is only read here.
        oTable.Key = 3

        'We need to populate the key fields before fetching the record.
        oTable.ObjectType.Value = sObjectType
        oTable.ObjectId.Value = sObjectId
        oTable.PropertyName.Value = sPropertyName

        'Try to fetch the record
        err = oTable.Get()

        ' Any result other than NoError, not only RecordNotFound, takes the empty-string path.
        If (err = TableError.NoError) Then
            ' We successfully got the record. We can now use the data.
            sValue = oTable.PropertyValue.Value
            Dim err2 = oTable.Close()
            result = sValue
        Else
            Dim err2 = oTable.Close()
            result = ""
        End If
        Return result
    End Function

    ''' <summary>
    ''' Works as an upsert. Change fetches and locks an existing record. On RecordNotFound the
    ''' buffer still holds the key fields set above, so Save creates a new record with them. Returns
    ''' True only when Save succeeds.
    ''' </summary>
    Public Shared Function CO_SaveDUOSValue(ByVal sObjectType As String, ByVal sObjectId As String, ByVal sPropertyName As String, ByVal sPropertyValue As String) As Boolean
        Dim oTable As SyUserObjectStoreTable
        Dim err As TableError
        Dim result As Boolean

        'We need to have the table reference.
        oTable = Dynamics.Tables.SyUserObjectStore

        'We need to populate the key fields before fetching the record.
        oTable.Key = 1
        oTable.ObjectType.Value = sObjectType
        oTable.ObjectId.Value = sObjectId
        oTable.PropertyName.Value = sPropertyName

        'Try to fetch the record
        err = oTable.Change()

        'Either we got the record, or we didn't find the record to update.
        If (err = TableError.NoError) Or (err = TableError.RecordNotFound) Then
            ' The value is written after Change, so it lands either in the locked existing record
            ' or in the new record buffer.
            oTable.PropertyValue.Value = sPropertyValue
            err = oTable.Save()

            If (err = TableError.NoError) Then
                ' we have just successfully saved a record.
                oTable.Close()
                result = True
            Else
                Dim err2 As TableError = oTable.Close()
                result = False
            End If
        Else
            Dim err2 As TableError = oTable.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Fetches and locks the record with Change, then removes it. Returns False when no record
    ''' matches, so deleting an absent entry reports failure rather than success.
    ''' </summary>
    Public Shared Function CO_DeleteDUOSValue(ByVal sObjectType As String, ByVal sObjectId As String, ByVal sPropertyName As String) As Boolean
        Dim result As Boolean
        Dim oTable As SyUserObjectStoreTable
        Dim err As TableError

        'We need to have the table reference.
        oTable = Dynamics.Tables.SyUserObjectStore

        'We need to populate the key fields before fetching the record.
        oTable.Key = 3
        oTable.ObjectType.Value = sObjectType
        oTable.ObjectId.Value = sObjectId
        oTable.PropertyName.Value = sPropertyName

        'Try to fetch the record
        err = oTable.Change()

        If (err = TableError.NoError) Then
            err = oTable.Remove()
            If (err = TableError.NoError) Then
                oTable.Close()
                result = True
            Else
                Dim err2 As TableError = oTable.Close()
                result = False
            End If
        Else
            Dim err2 As TableError = oTable.Close()
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' Builds a T-SQL script that manages extended properties on a dbo table. It runs that script
    ''' only when bExecute is True, and always returns the script text. The return value is the
    ''' accumulated script on success. It is an empty string on an early exit or an exception,
    ''' because the function value is set to "" first and replaced only at the end.
    ''' </summary>
    Public Shared Function CO_SaveExtendedProperty(ByVal sTableName As String, ByVal sColumnName As String, ByVal sColumnValue As String, ByVal sPropertyName As String, Optional ByVal sNote As String = "", Optional ByVal bExecute As Boolean = True)
        Dim sSql As String, sScript As String, sLevels As String, sExists As String
        sSql = "" : sScript = ""
        CO_SaveExtendedProperty = ""
        Dim oCmd As SqlCommand
        Dim oErr As Exception

        Try
            oCmd = New SqlCommand

            ' A Nothing table name, property name, value or note skips all work and returns ""
            ' before any connection is opened. A Nothing column name is allowed and becomes "".
            If sTableName Is Nothing Then GoTo CO_clearUp
            If sPropertyName Is Nothing Then GoTo CO_clearUp
            If sColumnValue Is Nothing Then GoTo CO_clearUp
            If sNote Is Nothing Then GoTo CO_clearUp

            ' Quotes are stripped from the table name and the note. Single quotes are doubled in
            ' the property name, value and column name, so each one fits inside the N'...'
            ' literals built below.
            sPropertyName = sPropertyName.ToUpper.Trim
            sTableName = Replace(Replace(sTableName.Trim, Chr(34), ""), Chr(39), "")
            sNote = sNote.Trim.Replace(Chr(34), "").Replace(Chr(39), "")
            sPropertyName = sPropertyName.Replace("'", "''")
            sColumnValue = sColumnValue.Replace("'", "''")
            If sColumnName Is Nothing Then sColumnName = "" Else sColumnName = sColumnName.Replace("'", "''")

            ' The shared connection is opened even when bExecute is False, although nothing is
            ' then sent.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            oCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            oCmd.CommandType = CommandType.Text

            ' Drop the existing extended property
            sSql = "IF EXISTS (SELECT * FROM [sys].[extended_properties] WHERE " +
                "CONVERT(VARCHAR(1000),[value]) = '" + sColumnName + "') " +
                "EXEC sp_dropextendedproperty @name=N'" + sPropertyName.ToLower.Trim + "', @level0type = N'Schema', @level0name = 'dbo', @level1type = N'Table',  @level1name = '" + sTableName + "'"
            ' The property name was already upper-cased above. For the two note property names, a
            ' non-empty note is added back as a table-level property under the lower-cased name;
            ' otherwise only a separator is appended.
            If (sNote.Trim <> "") = True And (sPropertyName.ToUpper.Trim = "NOTE_KEY_20230101" Or sPropertyName.ToUpper.Trim = "NOTE_DATA_20230101") Then
                sSql = sSql + "; EXEC SP_ADDEXTENDEDPROPERTY @name=N'" + sPropertyName.ToLower.Trim + "', @value=N'" + sNote + "', @level0type = N'Schema', @level0name = 'dbo', @level1type = N'Table',  @level1name = '" + sTableName + "'"
            Else
                sSql = sSql + ";  "
            End If

            ' Create extended property on table: sColumnName with the value sColumnValue, on the table or on its
            ' column sNote (a note property's sNote is its value), updated where it is there already
            sLevels = "@level0type = N'Schema', @level0name = 'dbo', @level1type = N'Table',  @level1name = N'" + sTableName.Trim + "'" +
                IIf(sNote.Trim <> "" And sPropertyName <> "NOTE_KEY_20230101" And sPropertyName <> "NOTE_DATA_20230101", ", @level2type = N'Column',  @level2name = N'" + sNote.Trim + "'", "")
            ' Finds a property named sColumnName on the table. minor_id is the column's id when
            ' sNote names a column of that table, else 0, which means table level. Example: sNote
            ' "CUSTNMBR" matches that column's id; an empty sNote gives 0. This matches the level
            ' chosen in sLevels.
            sExists = "EXISTS (SELECT * FROM [sys].[extended_properties] WHERE [class] = 1 AND [major_id] = OBJECT_ID(N'dbo." + sTableName.Trim + "') AND [name] = N'" + sColumnName.Trim + "' " +
                "AND [minor_id] = ISNULL((SELECT [column_id] FROM [sys].[columns] WHERE [object_id] = [major_id] AND [name] = N'" + sNote.Trim + "'), 0))"
            ' Either updates the existing property or adds it, so the same call works on first and
            ' later runs.
            sSql = sSql + "; IF " + sExists + " EXEC SP_UPDATEEXTENDEDPROPERTY @name=N'" + sColumnName.Trim + "',  @value=N'" + sColumnValue.Trim + "', " + sLevels +
                " ELSE EXEC SP_ADDEXTENDEDPROPERTY @name=N'" + sColumnName.Trim + "',  @value=N'" + sColumnValue.Trim + "', " + sLevels
            ' For a note property with a note, a schema-level property named COLUMN holding the
            ' note is also added.
            If (sNote.Trim <> "") = True And (sPropertyName.ToUpper.Trim = "NOTE_KEY_20230101" Or sPropertyName.ToUpper.Trim = "NOTE_DATA_20230101") Then
                sSql = sSql + "; EXEC SP_ADDEXTENDEDPROPERTY @name=N'COLUMN',  @value=N'" + sNote.Trim + "', @level0type = N'Schema', @level0name = 'dbo'"
            End If
            ' Every batch ends with a newline, so the concatenated script keeps the batches on
            ' separate lines.
            sSql = sSql + ";  " + vbNewLine

            ' The script is collected whether or not it is executed, so a caller can pass bExecute
            ' False to obtain the SQL only.
            sScript = sScript + sSql
            oCmd.CommandText = sSql
            If bExecute Then
                oCmd.ExecuteNonQuery()
            End If

            ' A second batch runs only for a non-empty value. By this point the property exists,
            ' so its update branch applies. For note properties it also updates the schema-level
            ' COLUMN property with the note.
            If (sColumnValue.Trim <> "") = True Then
                sSql = "IF " + sExists + " EXEC SP_UPDATEEXTENDEDPROPERTY @name=N'" + sColumnName.Trim + "',  @value=N'" + sColumnValue.Trim + "', " + sLevels
                If (sNote.Trim <> "") = True And (sPropertyName.ToUpper.Trim = "NOTE_KEY_20230101" Or sPropertyName.ToUpper.Trim = "NOTE_DATA_20230101") Then
                    sSql = sSql + "; EXEC SP_UPDATEEXTENDEDPROPERTY @name=N'COLUMN',  @value=N'" + sNote + "', @level0type = N'Schema', @level0name = 'dbo'"
                End If
                sSql = sSql + ";  " + vbNewLine
                sScript = sScript + sSql
                oCmd.CommandText = sSql
                If bExecute Then
                    oCmd.ExecuteNonQuery()
                End If
            End If
            oCmd.Dispose() ' destroy sql command

            ' The returned script holds both batches when the second one was built.
            CO_SaveExtendedProperty = sScript
        Catch oErr
            ' The message shows the last SQL text that was built, which helps locate the failing
            ' batch; the function still returns "".
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(
            "Error saving extended property:" + vbLf + sSql,
            "CO_SaveExtendedProperty() Error", 0, 1, "", Color.Red, "")
        End Try
' Target of the early exits for Nothing arguments.
CO_clearUp:
    End Function

    ''' <summary>
    ''' Trims the text and then right-pads it with spaces to iLength. For example, "AB " with length
    ''' 5 becomes "AB" plus five spaces, and Mid keeps the first 5 characters, giving "AB" and three
    ''' spaces. Text longer than iLength is returned trimmed but not cut. A Nothing sText throws on
    ''' Trim.
    ''' </summary>
    Public Shared Function CO_PadString(ByVal sText As String, ByVal iLength As Integer) As String
        sText = sText.Trim
        If sText.Length < iLength Then sText = Mid(sText + Space(iLength), 1, iLength)
        CO_PadString = sText
        Exit Function
    End Function

    ''' <summary>
    ''' Joins the account segments into one string with no separators. Each segment is followed by
    ''' "." and every dot is then removed. For example, segments "000", "1100" and "00" give
    ''' "000.1100.00." and then "000110000". Only the outer spaces are trimmed, so spaces inside a
    ''' segment remain, and any dot inside a segment is removed too.
    ''' </summary>
    Public Shared Function CO_CompositeToAccount(ByVal oAccountNumber As AccountNumberCompositeData) As String
        Dim oForm As GlAccountMaintenanceForm
        Dim oComposite As AccountNumberCompositeData
        Dim sAccount, sResult As String
        Dim i As Integer

        oComposite = New AccountNumberCompositeData()
        oForm = Dynamics.Forms.GlAccountMaintenance
        oComposite = oAccountNumber

        sAccount = ""
        For i = 0 To oComposite.Length - 1
            sAccount = sAccount + oComposite(i) + Convert.ToString(".")
        Next i
        sResult = sAccount.Trim.Replace(".", "")

        Return sResult
    End Function

    ''' <summary>
    ''' Same joining for the other account composite type: segments are appended with "." and then
    ''' every dot and the outer spaces are stripped.
    ''' </summary>
    Public Shared Function CO_CompositeToAccount(ByVal oAccountNumber As AccountNumberCsCompositeData) As String
        Dim oForm As GlAccountMaintenanceForm
        Dim oComposite As AccountNumberCsCompositeData
        Dim sAccount, sResult As String
        Dim i As Integer

        oComposite = New AccountNumberCsCompositeData
        oForm = Dynamics.Forms.GlAccountMaintenance
        oComposite = oAccountNumber

        sAccount = ""
        For i = 0 To oComposite.Length - 1
            sAccount = sAccount + oComposite(i) + Convert.ToString(".")
        Next i
        sResult = sAccount.Trim.Replace(".", "")

        Return sResult
    End Function

End Class

End Namespace
