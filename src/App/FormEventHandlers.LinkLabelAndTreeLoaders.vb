' Fills two custom controls from SQL text stored on the controls themselves. A link label gets a
' single value, which becomes a clickable link when it starts with HTTP, and a tree view gets a
' two-level parent/child hierarchy built row by row. Both call
' DictionaryAddIn.EnsureConnected(False) before using a shared connection, and both report errors
' through DictionaryAddIn.ShowMessage instead of throwing. Two search routines then walk the
' filled tree to select and expand the node whose Name matches a key, collapsing the tree when
' none ends up selected.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Keys = System.Windows.Forms.Keys
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class FormEventHandlers
    '...........................................................................................
    ' Installation Note: This library is the exact same thing we would have created in Dexterity
    '...........................................................................................
    Public Shared Function LoadLinkLabelText(linkLabel As daltaDex.advLinkLabel, documentFilter As String, document As String, sopNumberFilter As String, sopNumber As String, customerFilter As String, customer As String,
                                             serialFilter As String, serial As String, dateFilter As String, dateValue As String, profileFilter As String, profile As String) As String

        ' Whatever text holds when the Finally block runs is the result, so an empty or default
        ' value comes back when the script is blank, no row is read, or an error occurs early.
        Dim text As String = ""

        '20211205 Si el link tiene un valor por default lo asigna
        If linkLabel.DefaultValue <> "" Then text = linkLabel.DefaultValue

        Try

            ' A whitespace-only script skips the database entirely and returns the default value.
            If linkLabel.SQLScript.Trim <> "" Then
                DictionaryAddIn.EnsureConnected(False)

                Dim command As New SqlCommand
                Dim reader As SqlDataReader

                ' The link label queries FourthConnection, while the tree view uses
                ' ReportConnection.
                command.Connection = DictionaryAddIn.FourthConnection
                command.CommandType = CommandType.Text
                command.CommandText = linkLabel.SQLScript

                'Aqui van los posibles paramentros que se usaran en el query
                If documentFilter.Trim <> "" And linkLabel.SQLScript.ToUpper.Contains("@DOCUMENTO") Then
                    ' Each parameter is added only when its filter argument is non-blank and the
                    ' script mentions the name in any case. For example, a filter of "X" and a
                    ' script containing "@documento" adds @Documento, while a blank filter adds
                    ' nothing even if the script uses the name.
                    command.Parameters.AddWithValue("@Documento", document)
                End If
                If sopNumberFilter.Trim <> "" And linkLabel.SQLScript.ToUpper.Contains("@SOPNUMBE") Then

                    command.Parameters.AddWithValue("@SopNumbe", sopNumber)

                End If

                If customerFilter.Trim <> "" And linkLabel.SQLScript.ToUpper.Contains("@CUSTNMBR") Then
                    Dim customerParam As SqlParameter = command.Parameters.AddWithValue("@CustNmbr", customer)

                End If


                If serialFilter.Trim <> "" And linkLabel.SQLScript.ToUpper.Contains("@SERIAL") Then
                    command.Parameters.AddWithValue("@Serial", serial)

                End If


                If dateFilter.Trim <> "" And linkLabel.SQLScript.ToUpper.Contains("@FECHA") Then
                    Dim dateParam As SqlParameter = command.Parameters.AddWithValue("@Fecha", dateValue)

                End If

                If profileFilter.Trim <> "" And linkLabel.SQLScript.ToUpper.Contains("@PROFILE") Then
                    command.Parameters.AddWithValue("@Profile", profile)

                End If

                ' Only column 0 of the first row is used, and any further rows or columns are
                ' ignored.
                reader = command.ExecuteReader
                Using reader

                If reader.Read Then
                    If reader.HasRows Then
                        text = reader(0) 'Debe regresar una sola columna y sola n registro
                        ' A trimmed length above 4 keeps Substring(0, 4) in range; a value that does not
                        ' start with HTTP (any case) is returned as plain text and the label is
                        ' left unchanged.
                        If text.Trim.Length > 4 Then
                            If text.ToString.Trim.ToUpper.Substring(0, 4) = "HTTP" Then
                                linkLabel.Links.Clear()
                                linkLabel.Text = "Link"
                                ' The link spans the whole word "Link" (start 0, length 4) and
                                ' carries the full URL as LinkData, while the visible text stays
                                ' "Link".
                                linkLabel.Links.Add(0, Len(linkLabel.Text)).LinkData = text
                                DictionaryAddIn.WriteTrace("Se asigno a AdvLinkLabel1 el valor: ", text, "")
                            End If
                        End If
                    End If
                End If

                reader.Close()
                End Using

            End If

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Error al obtener la URL del link a DMS en windows: " + ex.Message + vbCrLf + linkLabel.SQLScript, "", 0, 0, "", Nothing, Nothing)
        Finally
            ' Assigning the result here means an exception still returns text as it stood when the
            ' error was shown.
            LoadLinkLabelText = text
        End Try

    End Function

    Public Shared Sub PopulateTreeFromQuery(treeView As daltaDex.advTreeView, document As String, sopNumber As String,
                                            customer As String, serial As String, dateValue As String, profile As String)
        Dim command As New SqlCommand

        Try

            ' A blank script returns before connecting and leaves the existing nodes untouched.
            If treeView.SecondaryText.Trim = "" Then Return
            DictionaryAddIn.EnsureConnected(False)


            command.Connection = DictionaryAddIn.ReportConnection
            command.CommandType = CommandType.Text
            command.CommandText = treeView.SecondaryText

            'Aqui van los posibles paramentros que se usaran en el query
            Dim documentParam As SqlParameter = command.Parameters.AddWithValue("@Documento", document)
            ' Unlike the link label, all six parameters are always sent, whether or not the script
            ' refers to them.
            Dim sopParam As SqlParameter = command.Parameters.AddWithValue("@SopNumbe", sopNumber)
            Dim customerParam As SqlParameter = command.Parameters.AddWithValue("@CustNmbr", customer)
            command.Parameters.AddWithValue("@Serial", serial)
            command.Parameters.AddWithValue("@Fecha", dateValue)
            command.Parameters.AddWithValue("@Profile", profile)
            Using reader As SqlDataReader = command.ExecuteReader

            ' Nodes are cleared only after the query has executed, so a failing query leaves the
            ' previous tree in place.
            treeView.Nodes.Clear()
            While reader.Read
                Dim parentText As String = reader(0).ToString.Trim 'Debe regresar al menos 2 columnas
                Dim childText As String = reader(1).ToString.Trim 'Debe regresar al menos 2 columnas
                Dim childKey As String = ""

                ' A third column, when present, supplies the child node's key (Name), which is
                ' what the search routines match against.
                If reader.FieldCount > 2 Then 'Tercer campo para definir el Key del parent.
                    childKey = reader(2).ToString.Trim
                    If childKey Is Nothing Then childKey = ""
                End If

                ' A row ("", "A") with two columns becomes parent "(Sin descripción...)" with
                ' child text "A", and its key also falls back to "A" below.
                If parentText = "" Then parentText = "(Sin descripción...)" '20230720
                If childKey = "" Then childKey = "(Sin descripción...)" '20230720

                ' The keyed lookup groups rows that share a parent text under one node, which is
                ' created on its first row.
                If treeView.Nodes(parentText) Is Nothing Then
                    treeView.Nodes.Add(parentText, parentText)
                End If
                If childKey = "" Or childKey = "(Sin descripción...)" Then childKey = childText
                treeView.Nodes(parentText).Nodes.Add(childKey, childText)
            End While
            reader.Close()
            End Using

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Error al refrescar, TV_SQLSCRIPT al llenar los datos." + vbCrLf + ex.Message + vbCrLf + treeView.SecondaryText, "", 0, 0, "", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Searches the top-level nodes and their descendants. The loop keeps scanning later siblings
    ''' after a recursive match, so the last matching node found becomes the selection. Exceptions
    ''' are swallowed silently.
    ''' </summary>
    Public Shared Sub SelectTreeNodeByName(ByRef treeView As daltaDex.advTreeView, nodeName As String, ByVal nodes As TreeNodeCollection)
        'Funcion que realiza busaqueda de nodos en los valores tipo bookmark para seleccionar en el treeView
        Try
            For Each node As TreeNode In nodes
                If node.Name = nodeName Then
                    treeView.SelectedNode = node
                    treeView.SelectedNode.Expand()
                    Return
                End If
                SelectTreeNodeRecursive(treeView, nodeName, node.Nodes)
            Next

            ' This check is needed because a match found by the recursive call cannot end this
            ' loop, so success is judged by the final selection.
            If treeView.SelectedNode IsNot Nothing Then
                If treeView.SelectedNode.Name = nodeName Then Return
            End If
            ' The tree collapses only when no node named nodeName ends up selected, and any
            ' earlier selection is left as it was.
            treeView.CollapseAll()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Works depth-first. Return ends only the current level, so callers higher up continue with
    ''' their remaining siblings.
    ''' </summary>
    Public Shared Sub SelectTreeNodeRecursive(ByRef treeView As daltaDex.advTreeView, nodeName As String, ByVal nodes As TreeNodeCollection)
        'Funcion que realiza busqueda interna de nodos en los treeview
        Try
            For Each node As TreeNode In nodes
                If node.Name = nodeName Then
                    treeView.SelectedNode = node
                    treeView.SelectedNode.Expand()
                    Return
                Else
                    If node.Nodes.Count > 0 Then SelectTreeNodeRecursive(treeView, nodeName, node.Nodes)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
