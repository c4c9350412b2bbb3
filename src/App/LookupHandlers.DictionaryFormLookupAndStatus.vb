' Maps a requesting form key to a Dexterity dictionary form or window, derives an active flag from
' AddInSettings, and loads two status values that are cached in shared fields. The four lookup
' functions share one pattern: the result starts as Nothing, a Select Case matches the key, and
' any exception is swallowed, so an unknown key and a failure both give Nothing. LoadStatus and
' LoadSecondaryStatus query DictionaryAddIn.AuxConnection only while their cache field (Tab2 or
' Space2) is blank, and after that they return the cached value. StripTrailingNotes cuts a
' where-clause string at marker texts read from the string table.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class LookupHandlers

    ''' <summary>
    ''' Only the Choice48 key is handled. NotesDictionaryForm is read after the optional Open, so
    ''' the caller gets whatever that field holds once the open has run. Any other key returns
    ''' Nothing.
    ''' </summary>
    Friend Shared Function OpenDictionaryForm(cRequestingFormName As String) As DictionaryForm
        OpenDictionaryForm = Nothing


        Try
            Select Case cRequestingFormName
                Case DictionaryAddIn.Choice48
                    If DictionaryAddIn.NotesDictionaryForm Is Nothing Then
                        ' The empty Then branch means Open is called only when the customer notes
                        ' form is not already open.
                        If DictionaryAddIn.CustomerNotesForm.IsOpen = True Then
                        Else
                            DictionaryAddIn.CustomerNotesForm.Open()
                        End If
                    End If
                    OpenDictionaryForm = DictionaryAddIn.NotesDictionaryForm
            End Select
        Catch ex As Exception
            ' Err.Clear resets the Visual Basic Err object, and the function returns whatever was
            ' assigned before the failure.
            Err.Clear()
        End Try
    End Function


    ''' <summary>
    ''' Each of the three keys opens its form first and then reads a DictionaryForm field. The first
    ''' key returns ActiveDictionaryForm rather than a field tied to MasterForm. An unknown key
    ''' opens nothing, and if Open throws, the assignment is skipped and Nothing is returned.
    ''' </summary>
    Friend Shared Function SelectDictionaryForm(cRequestingFormName As String) As DictionaryForm
        SelectDictionaryForm = Nothing


        Try
            Select Case cRequestingFormName
                Case DictionaryAddIn.ScreenTitleSkipAj
                    DictionaryAddIn.MasterForm.Open()
                    SelectDictionaryForm = DictionaryAddIn.ActiveDictionaryForm

                Case DictionaryAddIn.ScreenTitleSkipAm
                    DictionaryAddIn.RelatedGroupsForm.Open()
                    SelectDictionaryForm = DictionaryAddIn.RelatedGroupsDictionaryForm

                Case DictionaryAddIn.HistoryFormKey
                    DictionaryAddIn.HistoryForm.Open()
                    SelectDictionaryForm = DictionaryAddIn.HistoryDictionaryForm

            End Select
        Catch ex As Exception
            Err.Clear()
        End Try
    End Function


    ''' <summary>
    ''' Nothing is opened here; the caller gets each field exactly as it currently stands.
    ''' </summary>
    Friend Shared Function FindDictionaryForm(cRequestingFormName As String) As DictionaryForm
        FindDictionaryForm = Nothing

        Try
            Select Case cRequestingFormName
                Case DictionaryAddIn.Choice46
                    FindDictionaryForm = DictionaryAddIn.FixedAssetsForm

                Case DictionaryAddIn.Choice47
                    FindDictionaryForm = DictionaryAddIn.BookManagementForm

            End Select
        Catch ex As Exception
            Err.Clear()
        End Try
    End Function


    ''' <summary>
    ''' This is the same key-to-object lookup as the functions above, but it returns Window objects
    ''' instead of dictionary forms.
    ''' </summary>
    Friend Shared Function SelectWindow(cRequestingFormName As String) As Window
        SelectWindow = Nothing

        Try
            Select Case cRequestingFormName
                Case DictionaryAddIn.MessageKey42
                    SelectWindow = DictionaryAddIn.SalesTransactionEntryWindow

                Case DictionaryAddIn.MessageKey32
                    SelectWindow = DictionaryAddIn.PurchaseReturnEntryWindow

            End Select
        Catch ex As Exception
            Err.Clear()
        End Try
    End Function


    '********************************************************************************************************************************
    Public Sub InvokeComMethod(ByVal cNameIn As String)
        ' Creates a COM object through late binding, using a ProgID read from the string table,
        ' and asks it for a record count. Member calls on this Object are resolved at run time, so
        ' a missing member surfaces as an exception in the Catch below.
        Dim bbRecCount As Object

        Dim bb As String
        Dim RetValue As String = ""

        Try
            bbRecCount = CreateObject(StringTable.ReadString(842539))
            Dim Str1 As String = ""
            bb = StringTable.ReadString(863690)
            bbRecCount.SqlCommandText = 0
            Dim nRecCount As Integer = bbRecCount.DBRecordCount(bb, Str1)
            RetValue = RetValue
        Catch ex As Exception
            ' Failures from creating the object or calling it are shown to the user rather than
            ' passed on to the caller.
            MessageBox.Show(ex.Message, StringTable.ReadString(863903))
        Finally
        End Try

    End Sub


    ''' <summary>
    ''' Exceptions are swallowed and whatever whereClause holds at that point is returned; Nothing as input
    ''' comes back as Nothing.
    ''' </summary>
    Private Shared Function StripTrailingNotes(cWhereClauseIn As String) As String
        Dim whereClause As String = ""

        Try
            whereClause = cWhereClauseIn

            ' If the cut marker (108101) appears and neither protected token (114379, 114400)
            ' does, everything from the first marker onward is dropped and trailing spaces are
            ' trimmed.
            If whereClause.Contains(StringTable.ReadString(108101)) = True And Not (whereClause.Contains(StringTable.ReadString(114379)) = True Or whereClause.Contains(StringTable.ReadString(114400)) = True) Then
                whereClause = RTrim(whereClause.Substring(0, whereClause.IndexOf(StringTable.ReadString(108101))))
            End If

            ' When a protected token is present, it is swapped for a placeholder before the marker
            ' search and restored afterwards. This hides any marker text inside the token from the
            ' IndexOf search.
            If whereClause.Contains(StringTable.ReadString(114379)) = True Or whereClause.Contains(StringTable.ReadString(114400)) = True Then
                whereClause = whereClause.Replace(StringTable.ReadString(114379), StringTable.ReadString(114421))
                whereClause = whereClause.Replace(StringTable.ReadString(114400), StringTable.ReadString(114440))
                ' This test is > 0, unlike the Contains test above. A marker at index 0 makes the
                ' first branch return an empty string, but here it leaves the clause uncut.
                If whereClause.IndexOf(StringTable.ReadString(108101)) > 0 Then
                    whereClause = RTrim(whereClause.Substring(0, whereClause.IndexOf(StringTable.ReadString(108101))))
                End If
                whereClause = whereClause.Replace(StringTable.ReadString(114421), StringTable.ReadString(114379))
                whereClause = whereClause.Replace(StringTable.ReadString(114440), StringTable.ReadString(114400))
            End If
            ' When both texts are present, the clause keeps only up to the first character of the
            ' 113198 text, because of the +1. For example, if that text starts at index 20,
            ' Substring(0, 21) keeps indexes 0 to 20. Both ends are then trimmed.
            If whereClause.Contains(StringTable.ReadString(111929)) = True And whereClause.Contains(StringTable.ReadString(113198)) = True Then
                whereClause = LTrim(RTrim(whereClause.Substring(0, whereClause.IndexOf(StringTable.ReadString(113198)) + 1)))
            End If

        Catch ex As Exception
        Finally
        End Try

        Return whereClause

    End Function


    ''' <summary>
    ''' Returns True when the status tests below produce a non-blank text, or when the stored date
    ''' plus a grace period is earlier than DictionaryAddIn.BaseDate. Otherwise it returns False.
    ''' </summary>
    Friend Shared Function IsSubscriptionActive(cParamIn As AddInSettings) As Boolean
        Dim cRetorno As String = ""
        Dim RegCantidad As String = ""

        IsSubscriptionActive = False

        ' Only a status of 0 skips all three assignments. A non-zero Trial status first gets the
        ' 863910 text, which the trial test below then overwrites.
        If cParamIn.Status <> 0 And Not cParamIn.Status = LicenseStatus.Expired Then
            cRetorno = StringTable.ReadString(863910)
        End If

        If cParamIn.Status = LicenseStatus.Expired Then
            cRetorno = StringTable.ReadString(863925)
        End If


        If cParamIn.Status = LicenseStatus.Trial Then
            cRetorno = StringTable.ReadString(863946)
        End If

        Dim bValidated As Boolean = cParamIn.Validate()


        ' IndexOf > 0 treats a field at position 0 of FieldList as absent. If the field name comes
        ' first, IndexOf returns 0 and the whole block is skipped.
        If cParamIn.FieldList.IndexOf(StringTable.ReadString(96206)) > 0 Then
            If cParamIn.GetValue(StringTable.ReadString(96268), StringTable.ReadString(96206)) IsNot Nothing Then
                If cParamIn.GetValue(StringTable.ReadString(96268), StringTable.ReadString(96206)).ToString().Trim() <> "" Then
                    ' RegCantidad holds the trimmed setting that later chooses the grace period,
                    ' and it stays blank when the setting is missing.
                    RegCantidad = cParamIn.GetValue(StringTable.ReadString(96268), StringTable.ReadString(96206)).ToString().Trim()
                End If
            End If
            If cParamIn.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206)) IsNot Nothing Then
                If IsDate(cParamIn.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206))) Then
                    If cParamIn.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206)).ToString().Trim() <> "" Then
                        If IsDate(cParamIn.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206))) Then
                            Dim dFirst As Date = CDate(cParamIn.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206)))
                        End If
                    End If
                End If
            End If
        End If

        If cParamIn.FieldList.IndexOf(StringTable.ReadString(96206)) > 0 Then
            If cParamIn.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206)) IsNot Nothing Then
                If IsDate(cParamIn.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206))) Then
                    If cParamIn.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206)).ToString().Trim() <> "" Then
                        If IsDate(cParamIn.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206))) Then
                            Dim dComp As Date = CDate(cParamIn.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206)))

                            ' The grace period is 15 days when RegCantidad matches the 863967
                            ' text, and 0 days otherwise. For example, a date 10 days before
                            ' BaseDate plus 15 days lands 5 days after it, so the test fails. With
                            ' 0 days, the same date passes.
                            If dComp.AddDays(CDbl(IIf(RegCantidad = StringTable.ReadString(863967), 15, 0))) < DictionaryAddIn.BaseDate Then
                                IsSubscriptionActive = True
                            End If

                        End If
                    End If
                End If
            End If
        End If

        ' A non-blank status text forces True, whatever the date check decided.
        If cRetorno.Trim() <> "" Then
            IsSubscriptionActive = True
        End If
    End Function

    ''' <summary>
    ''' Tab2 acts as a cache. A non-blank value is returned without a query. Otherwise the first
    ''' row's column is read, and any value outside the three accepted texts is replaced by the
    ''' 801528 default.
    ''' </summary>
    Friend Shared Function LoadStatus() As Object
        Dim oCmd As New SqlCommand
        LoadStatus = Nothing
        Try
            With oCmd
                ' Exit Function still runs the Finally block, which assigns Tab2 again, so the
                ' result does not change.
                If DictionaryAddIn.Tab2.Trim() <> "" Then
                    LoadStatus = DictionaryAddIn.Tab2
                    Exit Function
                End If
                Dim cSQL As String = ""
                Dim oReader As SqlClient.SqlDataReader
                cSQL = StringTable.ReadString(863992)
                .Connection = DictionaryAddIn.AuxConnection
                .CommandText = cSQL
                .CommandType = CommandType.Text
                oReader = .ExecuteReader()
                ' With no row, Tab2 keeps its blank value and goes through the same acceptance
                ' check below.
                If oReader.Read() Then
                    DictionaryAddIn.Tab2 = oReader(StringTable.ReadString(91373)).ToString().Trim()
                End If
                If Not DictionaryAddIn.Tab2 = StringTable.ReadString(801528) And
                Not DictionaryAddIn.Tab2 = StringTable.ReadString(864240) And
                Not DictionaryAddIn.Tab2 = StringTable.ReadString(806844) Then
                    DictionaryAddIn.Tab2 = StringTable.ReadString(801528)
                End If
                oReader.Close()
            End With
        Catch oErr As Exception
            Dim bShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(95348) + oErr.Message, StringTable.ReadString(864259), 0, 0, "", Nothing, StringTable.ReadString(12546))
            ' On error the cache gets the 864240 text, not the default used for unrecognised
            ' values. If that text is non-blank, later calls return it without querying again.
            DictionaryAddIn.Tab2 = StringTable.ReadString(864240)
        Finally
            ' Every path, including the error path and the early exit, ends by returning the
            ' current Tab2.
            LoadStatus = DictionaryAddIn.Tab2
        End Try
    End Function


    Public Shared Function EmptyResult(cName As String, cValue As String) As Object

    End Function


    ''' <summary>
    ''' Follows the same cache-then-query flow as LoadStatus, but for Space2. It accepts two texts,
    ''' and 806833 is the fallback when the value is not accepted.
    ''' </summary>
    Friend Shared Function LoadSecondaryStatus() As Object
        Dim oCmd As New SqlCommand
        LoadSecondaryStatus = Nothing
        Try
            With oCmd
                If DictionaryAddIn.Space2.Trim() <> "" Then
                    LoadSecondaryStatus = DictionaryAddIn.Space2
                    Exit Function
                End If
                Dim cSQL As String = ""
                Dim oReader As SqlClient.SqlDataReader
                cSQL = StringTable.ReadString(864336)
                .Connection = DictionaryAddIn.AuxConnection
                .CommandText = cSQL
                .CommandType = CommandType.Text
                oReader = .ExecuteReader()
                If oReader.Read() Then
                    ' With no row, Space2 keeps its blank value and falls through to the
                    ' acceptance check.
                    DictionaryAddIn.Space2 = oReader(StringTable.ReadString(91373)).ToString().Trim()
                End If
                If Not DictionaryAddIn.Space2 = StringTable.ReadString(806833) And
                Not DictionaryAddIn.Space2 = StringTable.ReadString(801600) Then
                    DictionaryAddIn.Space2 = StringTable.ReadString(806833)
                End If
                oReader.Close()
            End With
        Catch oErr As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(95348) + oErr.Message, StringTable.ReadString(864259), 0, 0, "", Nothing, StringTable.ReadString(12546))
            ' The error path stores the same default used when the value is not accepted.
            DictionaryAddIn.Space2 = StringTable.ReadString(806833)
        Finally
            ' Every path, including the early exit, returns the current Space2.
            LoadSecondaryStatus = DictionaryAddIn.Space2
        End Try
    End Function


End Class
End Namespace
