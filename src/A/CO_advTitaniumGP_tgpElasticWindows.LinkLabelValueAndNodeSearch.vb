' Fills a custom link label from its default value or from the first column of its SQL script, and
' turns values that start with HTTP into a clickable link. It also searches a TreeView's nodes by
' Name, selecting and expanding a match. Both helpers catch exceptions: the label lookup reports
' them in a message, and the tree search ignores them.
Imports DynamicDotNetTWAIN
Imports System.ComponentModel
Imports System.String
Imports System.ServiceModel
Imports System.Xml.Serialization
Imports Microsoft.Office.Interop
Imports Microsoft.Win32


Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows



    '************************************************
    '* DisplayRecord_GetLinkLabelValue
    '************************************************
    Public Shared Function CO_DisplayRecord_GetLinkLabelValue(ByVal LinkLabel As daltaDex.advLinkLabel, ByVal USERID As String, ByVal RCD As String, _
    ByVal Type As String, ByVal Prf As String, ByVal Sfx As String, ByVal Def As String, ByVal Pa1 As String, ByVal Pa2 As String, _
    ByVal cGUID As String, ByVal pGUID As String, ByVal sGUID As String, ByVal uGUID As String) As String
        Dim LinkValue As String
        Try
            ' The result starts empty, then takes the label's DefaultValue, and is replaced by the
            ' query result when a row comes back.
            LinkValue = ""

            If LinkLabel.DefaultValue <> "" Then
                LinkValue = LinkLabel.DefaultValue
            End If
            If LinkLabel.SQLScript.Trim <> "" Then
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
                Dim myCommand As New SqlClient.SqlCommand
                myCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon1
                myCommand.CommandType = CommandType.Text
                myCommand.CommandText = LinkLabel.SQLScript

                ' Each named parameter is added only when its argument is not blank and the script
                ' text contains that name, compared in upper case. For example, "where u =
                ' @UserId" with USERID "x" gets @USERID bound.
                If USERID.Trim <> "" And LinkLabel.SQLScript.ToUpper.Contains("@USERID") Then
                    Dim myParameter As SqlClient.SqlParameter = myCommand.Parameters.AddWithValue("@USERID", USERID)

                End If
                If Type.Trim <> "" And LinkLabel.SQLScript.ToUpper.Contains("@TYPE") Then
                    Dim myParameter As SqlClient.SqlParameter = myCommand.Parameters.AddWithValue("@TYPE", Type)

                End If
                If Prf.Trim <> "" And LinkLabel.SQLScript.ToUpper.Contains("@PREFIX") Then
                    myCommand.Parameters.AddWithValue("@PREFIX", Prf)

                End If
                If Sfx.Trim <> "" And LinkLabel.SQLScript.ToUpper.Contains("@SUFFIX") Then
                    Dim myParameter As SqlClient.SqlParameter = myCommand.Parameters.AddWithValue("@SUFFIX", Sfx)

                End If
                If Def.Trim <> "" And LinkLabel.SQLScript.ToUpper.Contains("@DEFAULT") Then
                    Dim myParameter As SqlClient.SqlParameter = myCommand.Parameters.AddWithValue("@DEFAULT", Def)

                End If
                If Pa1.Trim <> "" And LinkLabel.SQLScript.ToUpper.Contains("@PARAM1") Then
                    myCommand.Parameters.AddWithValue("@PARAM1", Pa1)

                End If
                If Pa2.Trim <> "" And LinkLabel.SQLScript.ToUpper.Contains("@PARAM2") Then
                    Dim myParameter As SqlClient.SqlParameter = myCommand.Parameters.AddWithValue("@PARAM2", Pa2)

                End If

                Dim myReader As SqlClient.SqlDataReader = myCommand.ExecuteReader()
                Try
                ' Only the first column of the first row is read; later rows are ignored.
                If myReader.Read() Then
                    If myReader.HasRows = True Then
                        LinkValue = myReader.Item(0)
                        If LinkValue.Length > 0 Then
                            If LinkValue.ToString.Trim.ToUpper.StartsWith("HTTP", StringComparison.Ordinal) Then
                                ' The visible text becomes two characters, so Links.Add(0, 2)
                                ' makes the whole text clickable, and LinkData keeps the full
                                ' address for the click handler.
                                CType(LinkLabel, System.Windows.Forms.LinkLabel).Text = ".."

                                Dim myLink As System.Windows.Forms.LinkLabel.Link
                                myLink = LinkLabel.Links.Add(0, 2)
                                myLink.LinkData = LinkValue

                                Call CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("Web Address:", LinkValue, False)
                            End If
                        End If
                    End If
                End If
                Finally
                    ' Closing the reader in Finally releases it even if reading or building the
                    ' link throws.
                    myReader.Close()
                End Try

            End If

        Catch ex As Exception
            ' The script text is shown with the error to help find which label's query failed.
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage("Exception: " & ex.Message & " : " & LinkLabel.SQLScript, "Display.Open Event")
        Finally
            ' Assigning here runs on success and failure alike, so after an exception the caller
            ' still gets the default value or an empty string.
            CO_DisplayRecord_GetLinkLabelValue = LinkValue
        End Try
    End Function




    ''' <summary>
    ''' Walks the nodes depth-first, comparing each node's Name exactly with sKey. A match at this
    ''' top level selects and expands that node and returns at once; matches deeper down are handled
    ''' by CO_FindSubNode.
    ''' </summary>
    Public Shared Sub CO_FindNode(ByRef treeview As TreeView, ByVal sKey As String, ByVal collection As System.Windows.Forms.TreeNodeCollection)
        Try
            Dim oNode As TreeNode
            For Each oNode In collection

                If oNode.Name = sKey Then
                    treeview.SelectedNode = oNode
                    treeview.SelectedNode.Expand()
                    Exit Sub
                End If

                ' recurse through all children
                Call CO_FindSubNode(treeview, sKey, oNode.Nodes)
            Next

            ' Afterwards, no selection leaves the tree as it is, and a selection whose Name equals
            ' sKey is kept. Any other selection, including one made before the call, collapses the
            ' whole tree.
            If treeview.SelectedNode Is Nothing Then
            ElseIf treeview.SelectedNode.Name = sKey Then
            Else
                treeview.CollapseAll()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same depth-first match as CO_FindNode without the final collapse step. Its Exit Sub returns
    ''' only from the current level of recursion.
    ''' </summary>
    Public Shared Sub CO_FindSubNode(ByRef treeview As TreeView, ByVal sKey As String, ByVal collection As System.Windows.Forms.TreeNodeCollection)
        Try
            Dim oNode As TreeNode
            For Each oNode In collection

                If oNode.Name = sKey Then
                    treeview.SelectedNode = oNode
                    treeview.SelectedNode.Expand()
                    Exit Sub
                End If

                ' recurse through all children
                Call CO_FindSubNode(treeview, sKey, oNode.Nodes)
            Next
        Catch ex As Exception
        End Try
    End Sub


End Class
End Namespace
