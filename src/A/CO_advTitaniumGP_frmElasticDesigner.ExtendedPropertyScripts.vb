Namespace A
Partial Class CO_advTitaniumGP_frmElasticDesigner


    Private Function CO_CreateExtendedPropertyScript(ByVal strArtefact As String, ByVal strPropertyType As String, ByVal strPropertyName As String, ByVal strValue As String) As String
        CO_CreateExtendedPropertyScript = vbNullString
        Dim oBATCH As String
        Try
            CO_CreateExtendedPropertyScript = ""

            ' CR and LF are stripped from the name and value so each stays on one line of the
            ' generated script.
            strPropertyName = Replace(Replace(strPropertyName.Trim, vbCr, ""), vbLf, "", , , vbTextCompare)
            strValue = Replace(Replace(strValue.Trim, vbCr, ""), vbLf, "", , , vbTextCompare)

            '-- Create a batch
            Dim oDefs(5) As String
            oDefs(0) = "DECLARE	@RC int" & vbCrLf
            ' Embedded single quotes are doubled so the quoted artefact and type stay valid T-SQL
            ' literals.
            oDefs(1) = "EXEC @RC = [sp_addextendedproperty] " & CO_advTitaniumGP_tgpFunctions.CO_PadString("'" & strArtefact.Trim.Replace("'", "''") & "'", 25) & ", "
            oDefs(2) = "N'" & strPropertyType.Trim.Replace("'", "''") & "', "
            oDefs(3) = "N'" & strPropertyName.Replace("'", "''") & "', "
            ' The value is placed verbatim as the fourth argument, with no quoting added here.
            oDefs(4) = strValue & vbCrLf
            oDefs(5) = "SELECT	'Return Value' = @RC" & vbNewLine
            oBATCH = String.Concat(oDefs)

            ' For name Desc and value x this adds: Print 'TITANIUMGP SIGNATURE - x Value set for
            ' Property Name N''Desc''.' which prints N'Desc'.
            If strValue.Trim <> "" Then oBATCH &= "Print 'TITANIUMGP SIGNATURE - " & strValue.Replace("'", "''") & " Value set for Property Name N''" & strPropertyName.Replace("'", "''") & "''.'" & vbCrLf
            oBATCH &= "GO" & vbCrLf
        Catch ex As Exception
        Finally
            ' The Finally returns whatever batch exists; if an exception occurs before oBATCH is
            ' assigned, the result is Nothing.
            CO_CreateExtendedPropertyScript = oBATCH
        End Try
    End Function

    ''' <summary>
    ''' Builds an IF EXISTS check joining sys.indexes to sys.extended_properties on the property
    ''' type and artefact, followed by an EXEC sp_dropextendedproperty.
    ''' </summary>
    Private Function CO_CreateDROPExtendedPropertyScript(ByVal strArtefact As String, ByVal strPropertyName As String, ByVal strPropertyType As String) As String
        CO_CreateDROPExtendedPropertyScript = vbNullString
        Dim oBATCH As String
        Try
            CO_CreateDROPExtendedPropertyScript = ""

            strPropertyName = Replace(Replace(strPropertyName.Trim, vbCr, ""), vbLf, "", , , vbTextCompare)
            strPropertyType = Replace(Replace(strPropertyType.Trim, vbCr, ""), vbLf, "", , , vbTextCompare)

            '-- Create a batch
            oBATCH = "If Exists (SELECT	1 " & vbCr & vbLf _
                        & "         FROM		sys.indexes i " & vbCr & vbLf _
                        & "         INNER JOIN	sys.extended_properties ep " & vbCr & vbLf _
                        & "         ON			[ep].[major_id] = [i].[object_id] " & vbCr & vbLf _
                        & "         AND			[ep].[name] = N'" & strPropertyType.Replace("'", "''") & "' " & vbCr & vbLf _
                        & "         WHERE		i.[name] = SCHEMA_NAME([schema_id]) + NCHAR(46) + '" & strArtefact.Replace("'", "''") & "')" & vbCr & vbLf _
                        & "EXEC " & CO_advTitaniumGP_tgpFunctions.CO_PadString("sp_dropextendedproperty""" & strArtefact.Replace("""", """""") & """,", 25) & strPropertyName
            ' The type is appended on its own line only when it is non-blank.
            If strPropertyType.Trim <> "" Then oBATCH &= "" & vbCr & vbLf & strPropertyType
            oBATCH &= ";GO"

        Catch ex As Exception
        Finally
            ' Same Finally pattern: an early failure returns Nothing.
            CO_CreateDROPExtendedPropertyScript = oBATCH
        End Try
    End Function

End Class
End Namespace
