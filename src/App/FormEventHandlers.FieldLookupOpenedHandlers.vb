' Each handler runs when one of fifteen add-in windows fires its opened event, and follows the
' same three steps. It records the window's parent form in a shared DictionaryAddIn field, checks
' a per-window setting through LookupHandlers.LookupValue2 for the current ClientName, and, if
' that setting matches a string-table value and the window is not visible yet, calls
' ScheduleDelayedExtend. The handlers share state only through DictionaryAddIn fields. Each one
' pairs its own key with its own window field, and a key is either a MessageKeyNN or a FieldXKey
' member. Later code that reads a FieldXForm field sees whichever form the most recent successful
' open event stored.
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class FormEventHandlers


    ''' <summary>
    ''' Reference pattern for every handler below: capture the parent form, then conditionally
    ''' schedule the delayed extension for this window's key.
    ''' </summary>
    Public Shared Sub HandleFieldOneOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        ' Declared ahead of the Try so that the Catch clause binds to this variable instead of
        ' introducing a new one.
        Dim e As Exception
        Try
            ' If sender is not a Window, TryCast yields Nothing and reading Parent throws; if
            ' Parent is not a DictionaryForm, CType throws. Either exception is caught, so
            ' FieldOneForm keeps its previous value and the handler still goes on to the check
            ' below.
            DictionaryAddIn.FieldOneForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        ' VB's And does not short-circuit, so the lookup and IsFormVisible both run on every open.
        ' Scheduling happens only when the looked-up value equals string-table entry 39355 and the
        ' window is not currently visible; a visible window or any other lookup result skips it.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey46, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldOneWindow) = False Then
            ' The key passed here is the same one tested in the lookup above, so the scheduled
            ' work and the condition that allowed it refer to one setting.
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey46, DictionaryAddIn.FieldOneWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as HandleFieldOneOpened, storing FieldTwoForm and gating on MessageKey18 with
    ''' FieldTwoWindow.
    ''' </summary>
    Public Shared Sub HandleFieldTwoOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldTwoForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        ' MessageKey18 appears both in the lookup and in the scheduling call; keep the two in step
        ' when editing.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey18, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldTwoWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey18, DictionaryAddIn.FieldTwoWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldThreeForm and using MessageKey19 with FieldThreeWindow.
    ''' </summary>
    Public Shared Sub HandleFieldThreeOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldThreeForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey19, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldThreeWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey19, DictionaryAddIn.FieldThreeWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldFourForm; from here some handlers use a FieldXKey member instead of
    ''' a MessageKeyNN member as their lookup key.
    ''' </summary>
    Public Shared Sub HandleFieldFourOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldFourForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.FieldFourKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldFourWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.FieldFourKey, DictionaryAddIn.FieldFourWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldFiveForm and using FieldFiveKey with FieldFiveWindow.
    ''' </summary>
    Public Shared Sub HandleFieldFiveOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldFiveForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.FieldFiveKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldFiveWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.FieldFiveKey, DictionaryAddIn.FieldFiveWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldSixForm and using MessageKey23 with FieldSixWindow.
    ''' </summary>
    Public Shared Sub HandleFieldSixOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldSixForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey23, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldSixWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey23, DictionaryAddIn.FieldSixWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldSevenForm and using MessageKey24 with FieldSevenWindow.
    ''' </summary>
    Public Shared Sub HandleFieldSevenOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldSevenForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey24, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldSevenWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey24, DictionaryAddIn.FieldSevenWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldEightForm and using FieldEightKey with FieldEightWindow.
    ''' </summary>
    Public Shared Sub HandleFieldEightOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldEightForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.FieldEightKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldEightWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.FieldEightKey, DictionaryAddIn.FieldEightWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldNineForm and using FieldNineKey with FieldNineWindow.
    ''' </summary>
    Public Shared Sub HandleFieldNineOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldNineForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.FieldNineKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldNineWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.FieldNineKey, DictionaryAddIn.FieldNineWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldTenForm and using FieldTenKey with FieldTenWindow.
    ''' </summary>
    Public Shared Sub HandleFieldTenOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldTenForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.FieldTenKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldTenWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.FieldTenKey, DictionaryAddIn.FieldTenWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldElevenForm and using FieldElevenKey with FieldElevenWindow.
    ''' </summary>
    Public Shared Sub HandleFieldElevenOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldElevenForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.FieldElevenKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldElevenWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.FieldElevenKey, DictionaryAddIn.FieldElevenWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldTwelveForm and using MessageKey06 with FieldTwelveWindow.
    ''' </summary>
    Public Shared Sub HandleFieldTwelveOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldTwelveForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey06, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldTwelveWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey06, DictionaryAddIn.FieldTwelveWindow)
        End If
    End Sub

    Public Shared Sub HandlePlaceholder(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldThirteenForm and using FieldThirteenKey with FieldThirteenWindow.
    ''' </summary>
    Public Shared Sub HandleFieldThirteenOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldThirteenForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.FieldThirteenKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldThirteenWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.FieldThirteenKey, DictionaryAddIn.FieldThirteenWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldFourteenForm and using FieldFourteenKey with FieldFourteenWindow.
    ''' </summary>
    Public Shared Sub HandleFieldFourteenOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldFourteenForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.FieldFourteenKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldFourteenWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.FieldFourteenKey, DictionaryAddIn.FieldFourteenWindow)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, storing FieldFifteenForm and using MessageKey33 with FieldFifteenWindow.
    ''' </summary>
    Public Shared Sub HandleFieldFifteenOpened(ByVal sender As Object, ByVal eventArgs As System.EventArgs)
        Dim e As Exception
        Try
            DictionaryAddIn.FieldFifteenForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch e
        End Try
        ' As in every handler, if the parent-form capture failed, this check still runs against
        ' FieldFifteenWindow, so scheduling does not depend on FieldFifteenForm having been set.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey33, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And IsFormVisible(DictionaryAddIn.FieldFifteenWindow) = False Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey33, DictionaryAddIn.FieldFifteenWindow)
        End If
    End Sub


End Class
End Namespace
