' Handles validating events from a set of Dexterity pages. Each handler stores the DictionaryForm
' that owns the raising window in its own shared DictionaryAddIn field. It then runs a per-client
' lookup with that page's key and compares the result to one string-table value. When they match
' and the page's grid form is not visible, it passes the same key and grid form to
' ScheduleDelayedExtend. The capture always runs first, so the field is updated, or left unchanged
' on failure, whatever the lookup returns. CapturePageParent performs only the capture step.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' This is the only handler whose capture and check are both wrapped and logged through
    ''' WriteSessionLog, so no exception from either step reaches the code that raised the event.
    ''' Both log calls use the same pair of string-table entries.
    ''' </summary>
    Public Shared Sub OnPageCodeValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' TryCast yields Nothing when sender is not a Bridge Window, so reading Parent then
            ' throws. CType throws when the parent is not a DictionaryForm. In either case the
            ' assignment never happens and CodePageForm keeps its earlier value. A window whose
            ' Parent is Nothing stores Nothing.
            DictionaryAddIn.CodePageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780575), "", ex.Message)
        End Try
        Try
            ' The operator is And, not AndAlso, so IsFormVisible is evaluated even when the lookup
            ' does not match. MessageKey05 is both the lookup key and the argument passed on, so
            ' both uses must change together. For example, a matching lookup while FirstGridForm
            ' is visible schedules nothing.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey05, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FirstGridForm) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey05, DictionaryAddIn.FirstGridForm)
            End If
        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780575), "", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the capture is guarded here. An exception from LookupValue2, IsFormVisible or
    ''' ScheduleDelayedExtend propagates to whoever raised the event.
    ''' </summary>
    Public Shared Sub OnPageNameValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.NamePageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
            ' Uses string-table entry 780616 where the Code handler uses 780575, so log lines from
            ' the two handlers differ in that field.
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779764), StringTable.ReadString(780616), "", ex.Message)
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey03, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.NameGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey03, DictionaryAddIn.NameGridForm)
        End If
    End Sub

    ''' <summary>
    ''' From this handler on, a failed capture is swallowed with no log entry and the lookup is
    ''' unguarded. Only the key and the page/grid field pair differ between these handlers.
    ''' </summary>
    Public Shared Sub OnPageTitleValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.TitlePageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' The first lookup argument, the client name, the empty string and both False flags are
        ' the same in every handler. Only the second argument varies.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey16, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.TitleGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey16, DictionaryAddIn.TitleGridForm)
        End If
    End Sub

    ''' <summary>
    ''' Key names do not follow one series (MessageKey, ScreenTitleProc, Choice). The pairing of
    ''' each key with its grid form exists only in these two calls.
    ''' </summary>
    Public Shared Sub OnPageDateValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.DatePageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' ScreenTitleProcB goes with DateGridForm, both for the lookup and for the scheduled call.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleProcB, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.DateGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleProcB, DictionaryAddIn.DateGridForm)
        End If
    End Sub

    ''' <summary>
    ''' Owner uses ScreenTitleProcC as its key, paired with OwnerGridForm.
    ''' </summary>
    Public Shared Sub OnPageOwnerValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.OwnerPageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleProcC, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.OwnerGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleProcC, DictionaryAddIn.OwnerGridForm)
        End If
    End Sub

    Public Shared Sub OnPageStatusValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.StatusPageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' Example: if the lookup for MessageKey50 equals entry 39355 and StatusGridForm is hidden,
        ' ScheduleDelayedExtend(MessageKey50, StatusGridForm) runs. It runs again on every later
        ' validating event while the grid stays hidden.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey50, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.StatusGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey50, DictionaryAddIn.StatusGridForm)
        End If
    End Sub

    Public Shared Sub OnPageNotesValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.NotesPageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' Notes pairs MessageKey09 with NotesGridForm. The comparison is a plain string equality
        ' against the same table entry used by every handler.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey09, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.NotesGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey09, DictionaryAddIn.NotesGridForm)
        End If
    End Sub

    Public Shared Sub OnPageSourceValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.SourcePageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' Source pairs MessageKey10 with SourceGridForm.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey10, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.SourceGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey10, DictionaryAddIn.SourceGridForm)
        End If
    End Sub

    Public Shared Sub OnPageTagValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.TagPageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' Tag pairs MessageKey08 with TagGridForm. As elsewhere, a lookup result that differs from
        ' entry 39355 in any character skips the call.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey08, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.TagGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey08, DictionaryAddIn.TagGridForm)
        End If
    End Sub

    Public Shared Sub OnPageCategoryValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.CategoryPageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' Category pairs MessageKey07 with CategoryGridForm.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey07, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.CategoryGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey07, DictionaryAddIn.CategoryGridForm)
        End If
    End Sub

    Public Shared Sub OnPageRegionValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.RegionPageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' Region uses Choice47 rather than a MessageKey field, paired with RegionGridForm.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.Choice47, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.RegionGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.Choice47, DictionaryAddIn.RegionGridForm)
        End If
    End Sub

    Public Shared Sub OnPageLanguageValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.LanguagePageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' Language uses Choice46, paired with LanguageGridForm.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.Choice46, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.LanguageGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.Choice46, DictionaryAddIn.LanguageGridForm)
        End If
    End Sub

    Public Shared Sub OnPageAuthorValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.AuthorPageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' Author pairs MessageKey47 with AuthorGridForm.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey47, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.AuthorGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey47, DictionaryAddIn.AuthorGridForm)
        End If
    End Sub

    Public Shared Sub OnPageVersionValidating(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.VersionPageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
        ' Version uses ScreenTitleMain as its key, paired with VersionGridForm.
        If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleMain, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.VersionGridForm) Then
            ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleMain, DictionaryAddIn.VersionGridForm)
        End If
    End Sub

    ''' <summary>
    ''' Stores the sender's parent form in CapturedPageForm with no lookup or scheduling. A sender
    ''' that is not a Window, or a parent that is not a DictionaryForm, is swallowed silently and
    ''' leaves the previous value in place.
    ''' </summary>
    Public Shared Sub CapturePageParent(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DictionaryAddIn.CapturedPageForm = CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
