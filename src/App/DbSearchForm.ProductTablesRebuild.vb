' Handles the search form's fill button and the search-text timer, and rebuilds product table and
' field metadata in the database. RebuildProductTables first runs one setup statement. For each
' listed product it pulls table and field metadata twice through
' GPTableFields.TablesFields.ExtractGPInfo and writes each row with a parameterized command on the
' shared DictionaryAddIn.Connection. It then runs a closing set of batches. Failures are stored in
' _lastError rather than thrown, and _isBusy is cleared when the rebuild finishes.
Imports GPTableFields = Microsoft.Dexterity.Applications.GPTableFields
Imports System.Data.SqlClient
Imports System.Reflection

Namespace App
Partial Friend Class DbSearchForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs when the fill button is clicked. It re-enables the search box and its icon, clears
    ''' _isFilling and _columnsLoaded so the next load starts from an unfilled state, shows a status
    ''' panel with a string-table message, then reloads the table list.
    ''' </summary>
    Private Sub OnSearchEnabled(sender As Object, e As EventArgs) Handles btnFill.Click
        txtSearchGrid.Enabled = True
        picSearch.Enabled = True
        _isFilling = False
        _columnsLoaded = False
        Call ShowPanel(StringTable.ReadString(807575))
        LoadTables()
    End Sub

    ''' <summary>
    ''' Writes metadata for every eligible product in lstProducts, then runs closing batches. Only a
    ''' failure of the setup statement aborts the whole method. Errors inside a product's extraction
    ''' pass end just that pass, and the loop carries on with the rest.
    ''' </summary>
    Private Sub RebuildProductTables()
        Dim dsTable As New BindingSource()
        Dim dsField As New BindingSource()
        Dim dtTableName As New DataTable()
        Dim dtFieldName As New DataTable()
        Dim dtProd As New DataTable()
        Dim sSql As String

        Try
            ' The setup statement must succeed before any product is processed. If it throws, the
            ' message plus a fixed suffix goes to _lastError and the method returns at once,
            ' leaving _isBusy unchanged.
            sSql = StringTable.ReadString(4190538) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4190569)
            Dim com As SqlCommand = New SqlCommand()
            com.Connection = DictionaryAddIn.Connection
            com.CommandType = CommandType.Text
            com.CommandText = sSql
            Dim rows As Integer = com.ExecuteNonQuery()
            com = Nothing
        Catch ex As Exception
            _lastError = ex.Message & StringTable.ReadString(4190600)
            Exit Sub
        End Try

        ' _currentTable follows the short name of the product being written. It starts empty, and
        ' after the loop it holds the last product processed, or stays empty if every item was
        ' skipped.
        _currentTable = ""
        For Each item In lstProducts.Items

            ' Each list item exposes a nested object whose members are read by name through late
            ' binding. The same member read here becomes the product id on the next line. Items
            ' where it equals 1 are skipped, so with ids 0, 1 and 3 only 0 and 3 are written.
            If Not (CallByName(CallByName(item, StringTable.ReadString(4190689), CallType.Get), StringTable.ReadString(4190696), CallType.Get) = 1) Then

                Dim iProdId As Integer = CInt(CallByName(CallByName(item, StringTable.ReadString(4190689), CallType.Get), StringTable.ReadString(4190696), CallType.Get))
                Dim sProdShort As String = CStr(CallByName(CallByName(item, StringTable.ReadString(4190689), CallType.Get), StringTable.ReadString(4152566), CallType.Get))

                _currentTable = sProdShort

                ' ExtractGPInfo fills the shared dsTables and dsFields datasets, which are read
                ' right after the call. The second extraction later fills them again, so each pass
                ' must read them before the next call.
                GPTableFields.TablesFields.ExtractGPInfo(iProdId, StringTable.ReadString(3834644))

                Dim ds As GPViews.Datasets.TableDataset = GPTableFields.TablesFields.dsTables
                Dim ds1 As GPViews.Datasets.FieldDataset = GPTableFields.TablesFields.dsFields

                Try

                    ' Rows with a blank first column are skipped. The product id and short name
                    ' are spliced into the SQL text, while the first five columns of each table
                    ' row are bound as trimmed parameters.
                    For Each row As DataRow In ds.Tables(0).Rows

                        If row.Item(0).ToString.Trim <> "" Then

                            sSql = StringTable.ReadString(3907797) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4190715)
                            sSql &= StringTable.ReadString(4191005)
                            sSql &= StringTable.ReadString(4191022)
                            ' The id and the short name are each placed between the same pair of
                            ' string-table pieces. For example, product 3 contributes the text
                            ' "3".
                            sSql = sSql & StringTable.ReadString(18808) & iProdId.ToString & StringTable.ReadString(794799)
                            sSql = sSql & StringTable.ReadString(18808) & sProdShort & StringTable.ReadString(794799)
                            sSql &= StringTable.ReadString(4191031)
                            sSql &= StringTable.ReadString(4191040)
                            sSql &= StringTable.ReadString(4191049)
                            sSql &= StringTable.ReadString(4191058)

                            Dim com As SqlCommand = New SqlCommand()
                            com.CommandType = CommandType.Text
                            com.Connection = DictionaryAddIn.Connection
                            com.CommandText = sSql
                            com.Parameters.AddWithValue(StringTable.ReadString(4191067), row(0).ToString.Trim)
                            Dim p1 = com.Parameters.AddWithValue(StringTable.ReadString(4191074), row(1).ToString.Trim)
                            Dim p2 = com.Parameters.AddWithValue(StringTable.ReadString(4191081), row(2).ToString.Trim)
                            Dim p3 = com.Parameters.AddWithValue(StringTable.ReadString(4191088), row(3).ToString.Trim)
                            Dim p4 = com.Parameters.AddWithValue(StringTable.ReadString(4191095), row(4).ToString.Trim)
                            Dim rows As Integer = com.ExecuteNonQuery()

                            com = Nothing
                        End If
                    Next

                    ' Field rows follow the same pattern but bind only columns 0 through 2.
                    For Each row As DataRow In ds1.Tables(0).Rows

                        If row.Item(0).ToString.Trim <> "" Then

                            sSql = StringTable.ReadString(3907797) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4190715)
                            sSql &= StringTable.ReadString(4191102)
                            sSql &= StringTable.ReadString(4191049)
                            sSql = sSql & StringTable.ReadString(18808) & iProdId.ToString & StringTable.ReadString(794799)
                            sSql = sSql & StringTable.ReadString(18808) & sProdShort & StringTable.ReadString(794799)
                            sSql &= StringTable.ReadString(4191040)
                            sSql &= StringTable.ReadString(4191040)
                            sSql &= StringTable.ReadString(4191031)
                            sSql &= StringTable.ReadString(4191129)

                            Dim com As SqlCommand = New SqlCommand()
                            com.CommandType = CommandType.Text
                            com.Connection = DictionaryAddIn.Connection
                            com.CommandText = sSql
                            Dim p1 = com.Parameters.AddWithValue(StringTable.ReadString(4191067), row(0).ToString.Trim)
                            Dim p2 = com.Parameters.AddWithValue(StringTable.ReadString(4191074), row(1).ToString.Trim)
                            Dim p3 = com.Parameters.AddWithValue(StringTable.ReadString(4191081), row(2).ToString.Trim)
                            com.ExecuteNonQuery()

                            com = Nothing
                        End If
                    Next


                Catch ex As Exception
                    ' A failure in either loop ends this first pass for the current product only.
                    ' The message goes to _lastError and _isBusy is cleared. Processing then
                    ' continues with the second extraction and with later products, so a later
                    ' error overwrites this message.
                    _lastError = ex.Message
                    _isBusy = False
                End Try

                ' The second extraction uses a different selector string and refills the same
                ' shared datasets, so the references are taken again below.
                GPTableFields.TablesFields.ExtractGPInfo(iProdId, StringTable.ReadString(4179938))

                ds = GPTableFields.TablesFields.dsTables
                ds1 = GPTableFields.TablesFields.dsFields

                Try

                    ' This pass binds columns 0, 2, 3 and 4 of each table row, leaving out column
                    ' 1, under the same parameter names as the first pass.
                    For Each row As DataRow In ds.Tables(0).Rows

                        If row.Item(0).ToString.Trim <> "" Then

                            sSql = StringTable.ReadString(3907797) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4190715)
                            sSql &= StringTable.ReadString(4191136)
                            sSql &= StringTable.ReadString(4191022)
                            sSql = sSql & StringTable.ReadString(18808) & iProdId.ToString & StringTable.ReadString(794799)
                            sSql = sSql & StringTable.ReadString(18808) & sProdShort & StringTable.ReadString(794799)
                            sSql &= StringTable.ReadString(4191031)
                            sSql &= StringTable.ReadString(4191151)
                            sSql &= StringTable.ReadString(4191049)
                            sSql &= StringTable.ReadString(4191058)

                            Dim com As SqlCommand = New SqlCommand()
                            com.CommandType = CommandType.Text
                            com.Connection = DictionaryAddIn.Connection
                            com.CommandText = sSql
                            Dim p1 = com.Parameters.AddWithValue(StringTable.ReadString(4191067), row(0).ToString.Trim)
                            Dim p2 = com.Parameters.AddWithValue(StringTable.ReadString(4191081), row(2).ToString.Trim)
                            Dim p3 = com.Parameters.AddWithValue(StringTable.ReadString(4191088), row(3).ToString.Trim)
                            Dim p4 = com.Parameters.AddWithValue(StringTable.ReadString(4191095), row(4).ToString.Trim)
                            Dim rows As Integer = com.ExecuteNonQuery()

                            com = Nothing
                        End If
                    Next

                    ' Only product id 0 runs the reflection step. Every property of DynamicsForms
                    ' is considered, whether public or not, instance or static, including
                    ' inherited statics.
                    If iProdId = 0 Then
                        Dim bProperties = GetType(Microsoft.Dexterity.Applications.Dynamics.DynamicsForms).GetProperties(BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.FlattenHierarchy)
                        Dim sr As SqlCommand = New SqlCommand()
                        Dim value As Object
                        For Each p In bProperties

                            Dim sKey As String = p.Name
                            Dim sAttributes As String = p.PropertyType.Attributes.ToString
                            If p.CanRead = True Then
                                sAttributes &= ", Get"
                            End If
                            If p.CanWrite = True Then
                                sAttributes &= ", Set"
                            End If
                            Dim sValue As String = ""

                            If p.PropertyType.IsArray = False Then
                                If p.CanRead = True Then
                                    ' For readable non-array properties, the stored value is the
                                    ' first constructor argument of the property's first custom
                                    ' attribute. Unreadable properties store "NONE", and a null
                                    ' argument stores "NULL".
                                    Dim attr = p.CustomAttributes(0).ConstructorArguments(0)
                                    value = attr.Value
                                Else
                                    value = "NONE"
                                End If

                                If value Is Nothing Then
                                    sValue = "NULL"
                                Else
                                    sValue = value.ToString
                                End If

                                sr.CommandType = CommandType.Text
                                sr.Connection = DictionaryAddIn.Connection
                                ' The property name, product id and value text are concatenated
                                ' with _connectionName into the statement. The one command object
                                ' is reused, changing only its text for each property.
                                sr.CommandText = StringTable.ReadString(826962) & _connectionName & StringTable.ReadString(4191158) & sKey & StringTable.ReadString(4191229) & iProdId.ToString & StringTable.ReadString(4191276) & sValue & StringTable.ReadString(18808)

                                sr.ExecuteNonQuery()

                            Else
                                sKey &= " Array Type = "

                                sValue = " No retrievable value"
                            End If
                        Next
                        sr = Nothing
                    End If

                    ' The second pass writes field rows the same way as the first, binding columns
                    ' 0 through 2.
                    For Each row As DataRow In ds1.Tables(0).Rows

                        If row.Item(0).ToString.Trim <> "" Then

                            sSql = StringTable.ReadString(3907797) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4190715)
                            sSql &= StringTable.ReadString(4191373)
                            sSql &= StringTable.ReadString(4191049)
                            sSql = sSql & StringTable.ReadString(18808) & iProdId.ToString & StringTable.ReadString(794799)
                            sSql = sSql & StringTable.ReadString(18808) & sProdShort & StringTable.ReadString(794799)
                            sSql &= StringTable.ReadString(4191040)
                            sSql &= StringTable.ReadString(4191151)
                            sSql &= StringTable.ReadString(4191031)
                            sSql &= StringTable.ReadString(4191129)

                            Dim com As SqlCommand = New SqlCommand()
                            com.CommandType = CommandType.Text
                            com.Connection = DictionaryAddIn.Connection
                            com.CommandText = sSql
                            Dim p1 = com.Parameters.AddWithValue(StringTable.ReadString(4191067), row(0).ToString.Trim)
                            Dim p2 = com.Parameters.AddWithValue(StringTable.ReadString(4191074), row(1).ToString.Trim)
                            Dim p3 = com.Parameters.AddWithValue(StringTable.ReadString(4191081), row(2).ToString.Trim)
                            com.ExecuteNonQuery()

                            com = Nothing
                        End If
                    Next


                Catch ex As Exception
                    ' Errors in the second pass, the reflection step included, get a fixed suffix.
                    ' As in the first pass, the product loop continues afterwards.
                    _lastError = ex.Message + "  Error with @FIELDDESC"
                    _isBusy = False
                End Try

            End If
        Next

        Try

            ' The closing statements all run on one command with a 600-second timeout, since
            ' CommandTimeout is measured in seconds.
            Dim sr As SqlCommand = New SqlCommand()

            sr.CommandType = CommandType.Text
            sr.Connection = DictionaryAddIn.Connection
            sr.CommandTimeout = 600
            Dim sql As String
            ' Three statements built with _connectionName run in a fixed order. An exception in
            ' any of them skips the remaining statements and the flag updates below.
            sql = StringTable.ReadString(3907797) & _connectionName & StringTable.ReadString(4191487)
            sr.CommandText = sql
            Dim nRows As Integer = sr.ExecuteNonQuery()

            sql = StringTable.ReadString(3907797) & _connectionName & StringTable.ReadString(4244783)
            sr.CommandText = sql
            nRows = sr.ExecuteNonQuery()

            sql = StringTable.ReadString(3907797) & _connectionName & StringTable.ReadString(4295029)
            sr.CommandText = sql
            nRows = sr.ExecuteNonQuery()

            sql = ""

            ' Each line appends another statement that embeds ServerName2, and the combined text
            ' is sent as a single batch.
            sql = sql & StringTable.ReadString(99749) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4306927)
            sql = sql & StringTable.ReadString(99749) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4307063)
            sql = sql & StringTable.ReadString(99749) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4307277) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4307374) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4307510)
            sql = sql & StringTable.ReadString(99749) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4307734)
            sql = sql & StringTable.ReadString(99749) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4307996)
            sql = sql & StringTable.ReadString(99749) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4308258)
            sql = sql & StringTable.ReadString(99749) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4308520)
            sql = sql & StringTable.ReadString(99749) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4308782)
            sql = sql & StringTable.ReadString(99749) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4308905)
            sql = sql & StringTable.ReadString(99749) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4311193)

            ' The batch runs twice: first with every occurrence of a string-table token replaced
            ' by ServerName2, then unchanged.
            sr.CommandText = sql.Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2)
            nRows = sr.ExecuteNonQuery()

            sr.CommandText = sql
            nRows = sr.ExecuteNonQuery()

            sr = Nothing

            ' These two flags are set only when every closing statement has succeeded.
            DictionaryAddIn.bColTableChanged = True
            DictionaryAddIn.IsAuthenticated = True

        Catch ex As Exception
            _lastError = ex.Message
            _isBusy = False
        End Try


        ' _isBusy is cleared on every path that reaches the end, including after caught errors.
        ' Only the early return after a setup failure leaves it as it was.
        _isBusy = False


    End Sub


    ''' <summary>
    ''' Restarting Timer1 on each text change means its Tick fires only after the search text has
    ''' stayed unchanged for a full interval. Typing several characters quickly therefore gives one
    ''' tick, not one per keystroke.
    ''' </summary>
    Private Sub OnTimerTick(sender As Object, e As EventArgs) Handles txtSearchGrid.TextChanged
        Timer1.Stop()
        Timer1.Start()
    End Sub


End Class


End Namespace
