' Turns free-form option and document-type text into integer codes, and opens export forms loaded
' with the record currently shown in a source window. Each export routine follows the same order:
' ShowElasticWindow first brings up an export form under the shared export title, and OpenSpecs
' runs only if the source window's key field is not blank. OpenSpecs gets the form, False, and up
' to seven key strings, with unused positions passed as empty strings. DispatchExport chooses
' among six of these paths by screen title, while the separate subs each serve one window.
Namespace App
    Partial Friend Class FormEventHandlers

        ''' <summary>
        ''' Numeric text is reduced by one above 2, so "4" gives 3 and "2" gives 2. Other text is
        ''' matched against nine string-table entries that give 1 through 9, and anything else gives
        ''' 0.
        ''' </summary>
        Public Shared Function ParseOptionIndex(optionText As String) As Integer
            Dim optionIndex As Integer = 0
            Try
                ' RTrim removes trailing spaces only, so leading spaces stay for both the numeric
                ' test and the text match.
                optionText = RTrim(optionText)
                If IsNumeric(optionText) Then
                    ' Val reads the numeric value and CInt rounds it, so "3.7" becomes 4 and then
                    ' 3 after the adjustment below.
                    optionIndex = CInt(Val(optionText))
                    If optionIndex > 2 Then optionIndex = optionIndex - 1
                Else
                    Select Case optionText
                        Case StringTable.ReadString(782307)
                            optionIndex = 1
                        Case StringTable.ReadString(782336)
                            optionIndex = 2
                        Case StringTable.ReadString(782373)
                            optionIndex = 3
                        Case StringTable.ReadString(782394)
                            optionIndex = 4
                        Case StringTable.ReadString(782423)
                            optionIndex = 5
                        Case StringTable.ReadString(782456)
                            optionIndex = 6
                        Case StringTable.ReadString(782473)
                            optionIndex = 7
                        Case StringTable.ReadString(782496)
                            optionIndex = 8
                        Case StringTable.ReadString(782509)
                            optionIndex = 9
                        Case Else
                            optionIndex = 0
                    End Select
                End If
            Catch ex As Exception
            Finally
                ParseOptionIndex = optionIndex
            End Try

        End Function
        ''' <summary>
        ''' Input is upper-cased and trimmed before matching, so table entries only match if they
        ''' equal that upper-cased form. A Nothing argument raises an exception to the caller,
        ''' because there is no handler here.
        ''' </summary>
        Public Shared Function ParseDocumentType(documentTypeText As String) As Integer
            Dim documentType As Integer
            documentType = 0
            Select Case documentTypeText.ToUpper.Trim
                ' Each group ends with the same entry whose integer value becomes the result, so
                ' the code itself, written as text, also maps to that code. Input matching no
                ' group leaves documentType at 0.
                Case StringTable.ReadString(782524), StringTable.ReadString(782539), StringTable.ReadString(782546), StringTable.ReadString(13381)
                    documentType = CInt(StringTable.ReadString(13381))
                Case StringTable.ReadString(782549), StringTable.ReadString(782576), StringTable.ReadString(95054), StringTable.ReadString(13384)
                    documentType = CInt(StringTable.ReadString(13384))
                Case StringTable.ReadString(782581), StringTable.ReadString(782620), StringTable.ReadString(782647), StringTable.ReadString(13387)
                    documentType = CInt(StringTable.ReadString(13387))
                Case StringTable.ReadString(782656), StringTable.ReadString(782669), StringTable.ReadString(782684), StringTable.ReadString(782691), StringTable.ReadString(13390)
                    documentType = CInt(StringTable.ReadString(13390))
                Case StringTable.ReadString(782694), StringTable.ReadString(782715), StringTable.ReadString(782728), StringTable.ReadString(13393)
                    documentType = CInt(StringTable.ReadString(13393))

            End Select
            Return documentType
        End Function

        ''' <summary>
        ''' The export window is shown even when no document number is entered; in that case it
        ''' simply is not loaded with a record. Errors are reported in a message box instead of
        ''' being raised.
        ''' </summary>
        Public Shared Sub ExportProductionDocument()
            Try
                ShowElasticWindow(DictionaryAddIn.ExportFormTitle, DictionaryAddIn.PrePaymentExportForm)
                If DictionaryAddIn.PrePaymentEntryWindow.PpDocumentNumber.Value.ToString.Trim <> "" Then
                    OpenSpecs(DictionaryAddIn.PrePaymentExportForm, False, DictionaryAddIn.PrePaymentEntryWindow.PpDocumentNumber.Value.ToString, "", "", "", "", "", "")
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)

            End Try

        End Sub
        Public Shared Sub ExportCustomer()
            Try
                ShowElasticWindow(DictionaryAddIn.ExportFormTitle, DictionaryAddIn.CustomerExportForm)
                If DictionaryAddIn.CustomerNotesWindow.CustomerNumber.Value.ToString.Trim <> "" Then
                    OpenSpecs(DictionaryAddIn.CustomerExportForm, False, DictionaryAddIn.CustomerNotesWindow.CustomerNumber.Value.ToString, "", "", "", "", "", "")
                End If
                ' The flag is cleared whether or not a customer number was present, but it is
                ' skipped if an earlier step throws.
                DictionaryAddIn.CustomerNotesWindow.IsChanged = False
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)

            End Try

        End Sub
        ''' <summary>
        ''' Only the asset class ID is checked, but both the asset ID and the class ID are passed,
        ''' trimmed. This sub and ExportTrxDimension have no handler, so exceptions reach the
        ''' caller.
        ''' </summary>
        Public Shared Sub ExportAsset()
            ShowElasticWindow(DictionaryAddIn.ExportFormTitle, DictionaryAddIn.AssetExportForm)
            If DictionaryAddIn.GeneralMaintenanceWindow.AssetClassId.Value.ToString.Trim <> "" Then
                OpenSpecs(DictionaryAddIn.AssetExportForm, False, DictionaryAddIn.GeneralMaintenanceWindow.AssetId.Value.ToString.Trim, DictionaryAddIn.GeneralMaintenanceWindow.AssetClassId.Value.ToString.Trim, "", "", "", "", "")
            End If
        End Sub
        Public Shared Sub ExportTrxDimension()
            ShowElasticWindow(DictionaryAddIn.ExportFormTitle, DictionaryAddIn.TrxDimensionExportForm)
            ' The dimension and its code are passed trimmed, as the first and second keys.
            If DictionaryAddIn.DimensionCodeWindow.AaTrxDim.Value.ToString.Trim <> "" Then
                OpenSpecs(DictionaryAddIn.TrxDimensionExportForm, False, DictionaryAddIn.DimensionCodeWindow.AaTrxDim.Value.ToString.Trim, DictionaryAddIn.DimensionCodeWindow.AaTrxDimCode.Value.ToString.Trim, "", "", "", "", "")
            End If
        End Sub
        ''' <summary>
        ''' ScreenTitle must equal one of the six title constants exactly, or nothing is shown or
        ''' opened. Unlike the trimmed keys in ExportAsset, the keys here are passed untrimmed.
        ''' </summary>
        Public Shared Sub DispatchExport(ScreenTitle As String)
            Select Case ScreenTitle
                Case DictionaryAddIn.ScreenTitleSkipAm
                    ShowElasticWindow(DictionaryAddIn.ExportFormTitle, DictionaryAddIn.ManufactureOrderExportForm)
                    If DictionaryAddIn.WoEntryWindow.ManufactureOrder.Value.ToString.Trim <> "" Then
                        OpenSpecs(DictionaryAddIn.ManufactureOrderExportForm, False, DictionaryAddIn.WoEntryWindow.ManufactureOrder.Value.ToString, DictionaryAddIn.WoEntryWindow.ItemNumber.Value.ToString, "", "", "", "", "")
                    End If
                Case DictionaryAddIn.ScreenTitleSkipAn
                    ShowElasticWindow(DictionaryAddIn.ExportFormTitle, DictionaryAddIn.ItemAnExportForm)
                    If DictionaryAddIn.ItemAnWindow.ItemNumber.Value.ToString.Trim <> "" Then
                        OpenSpecs(DictionaryAddIn.ItemAnExportForm, False, DictionaryAddIn.ItemAnWindow.ItemNumber.Value.ToString, "", "", "", "", "", "")
                    End If
                Case DictionaryAddIn.ScreenTitleSkipAo
                    ShowElasticWindow(DictionaryAddIn.ExportFormTitle, DictionaryAddIn.ItemAoExportForm)
                    If DictionaryAddIn.ItemAoWindow.ItemNumber.Value.ToString.Trim <> "" Then
                        OpenSpecs(DictionaryAddIn.ItemAoExportForm, False, DictionaryAddIn.ItemAoWindow.ItemNumber.Value.ToString, "", "", "", "", "", "")
                    End If
                ' Both bill-of-materials cases pass five keys in the same order: item number,
                ' category, name, revision level, and revision sequence.
                Case DictionaryAddIn.ScreenTitleSkipAk
                    ShowElasticWindow(DictionaryAddIn.ExportFormTitle, DictionaryAddIn.BomAkExportForm)
                    If DictionaryAddIn.BomAkWindow.ItemNumber.Value.ToString.Trim <> "" Then
                        OpenSpecs(DictionaryAddIn.BomAkExportForm, False, DictionaryAddIn.BomAkWindow.ItemNumber.Value.ToString, DictionaryAddIn.BomAkWindow.BomCat.Value.ToString, DictionaryAddIn.BomAkWindow.BomName.Value.ToString, DictionaryAddIn.BomAkWindow.RevisionLevel.Value.ToString, DictionaryAddIn.BomAkWindow.RevisionLevelSequence.Value.ToString, "", "")
                    End If
                Case DictionaryAddIn.ScreenTitleSkipAj
                    ShowElasticWindow(DictionaryAddIn.ExportFormTitle, DictionaryAddIn.BomAjExportForm)
                    If DictionaryAddIn.BomAjWindow.ItemNumber.Value.ToString.Trim <> "" Then
                        OpenSpecs(DictionaryAddIn.BomAjExportForm, False, DictionaryAddIn.BomAjWindow.ItemNumber.Value.ToString, DictionaryAddIn.BomAjWindow.BomCat.Value.ToString, DictionaryAddIn.BomAjWindow.BomName.Value.ToString, DictionaryAddIn.BomAjWindow.RevisionLevel.Value.ToString, DictionaryAddIn.BomAjWindow.RevisionLevelSequence.Value.ToString, "", "")
                    End If
                Case DictionaryAddIn.ScreenTitleSkipAl
                    ShowElasticWindow(DictionaryAddIn.ExportFormTitle, DictionaryAddIn.PicklistExportForm)
                    ' The test uses the window's item number, but the keys passed are the
                    ' manufacture order and the scroll row's item number and sequence.
                    If DictionaryAddIn.PicklistWindow.ItemNumber.Value.ToString.Trim <> "" Then
                        OpenSpecs(DictionaryAddIn.PicklistExportForm, False, DictionaryAddIn.PicklistWindow.ManufactureOrder.Value.ToString, DictionaryAddIn.PicklistWindow.PicklistScroll.ItemNumber.Value.ToString, DictionaryAddIn.PicklistWindow.PicklistScroll.Seq.Value.ToString, "", "", "", "")
                    End If
            End Select
        End Sub

    End Class
End Namespace
