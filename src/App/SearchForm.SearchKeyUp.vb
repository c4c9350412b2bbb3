Namespace App
Partial Friend Class SearchForm
	Inherits System.Windows.Forms.Form

    Public Sub HandleSearchKeyUp()
        Dim SaveInputSearch As String = ""
        If Not DictionaryAddIn.IsProcessing Then
            Try
                _command.Cancel()
                Tooltip.Hide(Me)
                If _searchEngine Is Nothing Then
                    _searchEngine = New SearchResultsForm
                End If
                If _lastKeyEvent.KeyCode = System.Windows.Forms.Keys.Up Or _lastKeyEvent.KeyCode = System.Windows.Forms.Keys.Down Or _lastKeyEvent.KeyCode = System.Windows.Forms.Keys.Left Or _lastKeyEvent.KeyCode = System.Windows.Forms.Keys.Right Then
                    If _searchEngine.Visible And (_lastKeyEvent.KeyCode = System.Windows.Forms.Keys.Down Or _lastKeyEvent.KeyCode = System.Windows.Forms.Keys.Right Or _lastKeyEvent.KeyCode = System.Windows.Forms.Keys.Tab) Then
                        _searchEngine.Focus()
                        _searchEngine.lstSearchList.Focus()
                        If _searchEngine.lstSearchList.SelectedIndices.Count = 0 Then
                            _searchEngine.lstSearchList.SelectedIndices.Add(0)
                        Else
                            If _searchEngine.lstSearchList.Items.Count > _searchEngine.lstSearchList.SelectedIndices(0) + 1 Then
                                Dim lcNextIndex As Integer = _searchEngine.lstSearchList.SelectedIndices(0) + 1
                                _searchEngine.lstSearchList.SelectedIndices.Clear()
                                _searchEngine.lstSearchList.SelectedIndices.Add(lcNextIndex)
                            End If
                        End If
                    End If
                    Exit Sub
                End If
                If _lastKeyEvent.KeyCode <> System.Windows.Forms.Keys.Enter Then
                    If Len(RTrim(txtSearchCode.Text)) <= 2 Or (_lastKeyEvent.KeyValue < 32 And _lastKeyEvent.KeyCode <> System.Windows.Forms.Keys.Back) Then
                        _searchEngine.lstSearchList.Items.Clear()
                        _searchEngine.Visible = 0
                        Exit Sub
                    End If
                    Dim lcNewString As String = Replace(Replace(txtSearchCode.Text, StringTable.ReadString(18808), ""), StringTable.ReadString(827020), "")
                    lcNewString = Replace(lcNewString, "'", "''")
                    Dim lcArray() As String = Split(lcNewString, StringTable.ReadString(108849))
                    Dim lcArrayLoop As String
                    Dim lcStringValue1 As String = ""
                    Dim lcStringValue2 As String
                    For Each lcArrayLoop In lcArray
                        lcStringValue1 = lcStringValue1 & StringTable.ReadString(4046404) & lcArrayLoop & StringTable.ReadString(4046443)
                    Next
                    lcStringValue1 = Mid(lcStringValue1, 1, Len(lcStringValue1) - 4)

                    lcStringValue2 = ""
                    lcStringValue2 = lcStringValue2 & StringTable.ReadString(4046458) & lcNewString & StringTable.ReadString(4046650)
                    If DictionaryAddIn.IsProcessing Then
                        lcStringValue2 = ""
                    End If
                    lcStringValue2 = lcStringValue2 & StringTable.ReadString(4046665)

                    If DictionaryAddIn.ExecuteDayClose("") Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4046710) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(110514)) & StringTable.ReadString(3961172)
                    End If

                    lcStringValue2 = lcStringValue2 & StringTable.ReadString(4047203) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4047845) & DictionaryAddIn.ClientName.ToUpper.Trim & StringTable.ReadString(4048015) & DictionaryAddIn.CompanyId.ToString.Trim & StringTable.ReadString(4048084) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(4048201)) & StringTable.ReadString(3961172)

                    If _grantedCategory1 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4048236) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787107)) & StringTable.ReadString(3961172)
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4048744) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(2014194)) & StringTable.ReadString(3961172)
                    End If

                    If _grantedCategory2 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4049252) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787458)) & StringTable.ReadString(3961172)
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4049760) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787192)) & StringTable.ReadString(3961172)
                    End If

                    If _grantedCategory3 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4050268) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787392)) & StringTable.ReadString(3961172)
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4050776) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787107)) & StringTable.ReadString(3961172)
                    End If

                    If _grantedCategory4 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4051284) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787290)) & StringTable.ReadString(3961172)
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4051792) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787107)) & StringTable.ReadString(3961172)
                    End If

                    If _grantedCategory5 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4052300) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787124)) & StringTable.ReadString(3961172)
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4052808) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(915781)) & StringTable.ReadString(3961172)
                    End If

                    If Not _grantedCategory5 And _grantedCategory6 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4053316) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787124)) & StringTable.ReadString(3961172)
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4053824) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(915781)) & StringTable.ReadString(3961172)
                    End If

                    If _grantedCategory7 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4054332) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787819)) & StringTable.ReadString(4054840)
                    End If

                    If _grantedCategory9 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4054889) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787819)) & StringTable.ReadString(4055397)
                    End If

                    If _grantedCategory10 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4055446) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787192)) & StringTable.ReadString(3961172)
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4055954) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(916413)) & StringTable.ReadString(3961172)
                    End If

                    If _grantedCategory11 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4056462) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787578)) & StringTable.ReadString(4056970)
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4057019) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787192)) & StringTable.ReadString(4056970)
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4057527) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787192)) & StringTable.ReadString(4058035)
                    End If

                    If _grantedCategory12 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4058084) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787595)) & StringTable.ReadString(4058592)
                    End If

                    If _grantedCategory13 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4058639) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(787595)) & StringTable.ReadString(4059147)
                    End If

                    If _grantedCategory14 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4059194) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(2933726)) & StringTable.ReadString(3961172)
                    End If

                    If _grantedCategory15 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4059836) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(2933726)) & StringTable.ReadString(3961172)
                    End If

                    If _grantedCategory16 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4060478) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(786975)) & StringTable.ReadString(3961172)
                    End If

                    If _grantedCategory17 Then
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(4061078) & Replace(lcStringValue1, StringTable.ReadString(4047182), StringTable.ReadString(786975)) & StringTable.ReadString(96495)
                    End If

                    If UCase(Microsoft.VisualBasic.Right(RTrim(lcStringValue2), 5)) = StringTable.ReadString(4061752) Then
                        lcStringValue2 = RTrim(lcStringValue2)
                        lcStringValue2 = Microsoft.VisualBasic.Left(lcStringValue2, Len(lcStringValue2) - 5)
                        lcStringValue2 = lcStringValue2 & StringTable.ReadString(108849)
                    End If

                    lcStringValue2 = lcStringValue2 & StringTable.ReadString(4061763) & lcStringValue1

                    lcStringValue2 = lcStringValue2 & StringTable.ReadString(4061786)

                    Call DictionaryAddIn.EnsureConnected(False)
                    _command.Connection = DictionaryAddIn.Connection
                    _command.CommandType = CommandType.Text
                    _command.CommandText = lcStringValue2
                    _command.CommandTimeout = 30

                    _dataReader = _command.ExecuteReader

                    Dim lcReadData As Boolean = False
                    Dim Row As Integer = 0
                    _searchEngine.lstSearchList.Items.Clear()

                    SaveInputSearch = txtSearchCode.Text
                    Dim SavePos As Integer = txtSearchCode.SelectionStart
                    Row = 0
                    While _dataReader.Read
                        Dim lcNewGroup As ListViewGroup
                        lcNewGroup = _searchEngine.lstSearchList.Groups.Add(_dataReader(StringTable.ReadString(4061847)).ToString.Trim, _dataReader(StringTable.ReadString(4061847)).ToString.Trim)
                        _searchEngine.lstSearchList.Items.Add(_dataReader(StringTable.ReadString(4061860)).ToString.Trim, _dataReader(StringTable.ReadString(4061869)))
                        _searchEngine.lstSearchList.Items(Row).Group = _searchEngine.lstSearchList.Groups(_dataReader(StringTable.ReadString(4061847)).ToString.Trim)
                        _searchEngine.lstSearchList.Items(Row).SubItems.Add(_dataReader(StringTable.ReadString(4047182)).ToString.Trim)
                        _searchEngine.lstSearchList.Items(Row).SubItems.Add(_dataReader(StringTable.ReadString(4061884)).ToString.Trim)
                        Row = Row + 1
                        lcReadData = True
                    End While

                    If lcReadData = True Then
                        If _searchEngine.Visible = False Then
                            _searchEngine.Show(Me)
                        End If

                        _searchEngine.Height = _searchEngine.lstSearchList.Height + 3
                        _searchEngine.Left = Me.Left + txtSearchCode.Left + 5
                        _searchEngine.Top = Me.Top + txtSearchCode.Top + txtSearchCode.Height + 30

                        Me.Focus()
                        txtSearchCode.Text = SaveInputSearch
                        txtSearchCode.SelectionStart = SavePos
                        txtSearchCode.Focus()
                    Else
                        _searchEngine.lstSearchList.Items.Clear()
                        _searchEngine.Hide()
                    End If
                    _dataReader.Close()
                Else
                    If txtSearchCode.Text.IndexOf(StringTable.ReadString(795752)) = -1 Then
                        If _searchEngine.lstSearchList.Items.Count = 1 Then
                            txtSearchCode.Text = _searchEngine.lstSearchList.Items(0).SubItems(1).Text
                        End If
                    End If

                    If _searchEngine.lstSearchList.Items.Count < 1 Then
                        Dim ContainString As String = System.Text.RegularExpressions.Regex.Replace(txtSearchCode.Text, StringTable.ReadString(4061899), "")

                        If _grantedCategory4 Then
                            If _descriptionText.Contains(ContainString) Then
                                txtSearchCode.Text = txtSearchCode.Text.Trim & StringTable.ReadString(4061904) & txtSearchCode.Text.Trim & StringTable.ReadString(12139)
                            End If
                        End If

                        If _grantedCategory11 Then
                            _currentQuery.Contains(_currentQuery)
                        End If
                        If _grantedCategory12 Then
                            _currentQuery.Contains(_currentQuery)
                        End If
                    End If

                    _searchEngine.lstSearchList.Items.Clear()
                    _searchEngine.Hide()
                    _searchEngine.Close()
                    _searchEngine.Dispose()
                    _searchEngine = Nothing
                    Call SearchCode()
                End If
            Catch ex As Exception
                If _dataReader IsNot Nothing AndAlso Not _dataReader.IsClosed Then
                    _dataReader.Close()
                End If
                txtSearchCode.Text = ""
                Dim intResult As System.Windows.Forms.DialogResult
                intResult = System.Windows.Forms.MessageBox.Show(StringTable.ReadString(4061921) & SaveInputSearch & StringTable.ReadString(87886) & ex.Message & StringTable.ReadString(4061974), StringTable.ReadString(4062041), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
End Class
End Namespace
