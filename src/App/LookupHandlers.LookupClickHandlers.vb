' Click handlers that pass a value typed on an elastic form into a Dynamics lookup window
' (customer, item, vendor, purchase order, sales document, prospect), plus a closing guard. Every
' handler follows the same path: it reads a string array through two late-bound property reads on
' the sender, resolves the form from element 0, and reads the text box found by elements 1 and 2.
' It then sets a Pending flag and a Target string on DictionaryAddIn, opens the lookup, seeds its
' fields and triggers a redisplay or validate. Any exception is caught and shown to the user
' instead of propagating out of the event.
Imports System.Data.OleDb
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports System.Data.SqlClient


Imports Microsoft.Dexterity.Applications
Namespace App
Partial Friend Class LookupHandlers

#Region "Workfile Events Called From Window"

#Region "Event Area for ""Workfile Events"""

    ''' <summary>
    ''' The customer lookup is seeded by calling its Initialize procedure with the typed text and
    ''' nameParts(3), rather than by setting window fields.
    ''' </summary>
    Friend Shared Sub OnCustomerLookupClick(sender As Object, e As System.EventArgs)
        Try

            Dim lookupValue As String
            ' The declared size does not matter, because the CType assignment below replaces the
            ' array. The returned array needs at least four elements, or the index 3 read throws
            ' and the catch reports it.
            Dim nameParts(3) As String

            ' Reads a property of the sender by name, then an indexed property of that result with
            ' a fixed key, and casts the result to a string array. Element 0 names the form, and
            ' elements 1 and 2 name the nested controls holding the input.
            nameParts = CType(CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986)), String())

            Dim elasticForm As daltaDex.frmElastic
            ' If ResolveForm returns Nothing, the TopMost assignment throws and the catch block
            ' handles it.
            elasticForm = FormEventHandlers.ResolveForm(nameParts(0))
            ' Turning TopMost off stops the elastic form from staying above every other window
            ' while the lookup is open.
            elasticForm.TopMost = False

            ' Control path: a container fetched by a fixed name, then child nameParts(1), then
            ' that child's first control, then nameParts(2). The cast fails if the last control is
            ' not a TextBox.
            lookupValue = CType(elasticForm.Controls(StringTable.ReadString(783426)).Controls(nameParts(1)).Controls(0).Controls(nameParts(2)), System.Windows.Forms.TextBox).Text

            ' The customer handler opens the lookup before recording the target, while the vendor,
            ' PO, SOP and prospect handlers record the target first.
            DictionaryAddIn.CustomerPending = True
            DictionaryAddIn.CustomerLookupForm.Open()
            ' The target is the same sender property that the name array was read through,
            ' converted to a string.
            DictionaryAddIn.CustomerTarget = CStr(CallByName(sender, StringTable.ReadString(814340), CallType.Get))
            DictionaryAddIn.CustomerLookupForm.Procedures.Initialize.Invoke(1, 0, lookupValue, "", nameParts(3), "", "", "")


        Catch ex As Exception
            ' The catch shows a fixed prefix followed by the exception text. Each handler uses its
            ' own caption string.
            Dim msg = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862384), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Friend Shared Sub OnItemNumberLookupClick(sender As Object, e As System.EventArgs)
        Try

            Dim lookupValue As String

            ' Only indexes 0 to 2 are read here, so the returned array needs at least three
            ' elements.
            Dim nameParts(2) As String

            nameParts = CType(CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986)), String())

            Dim elasticForm As daltaDex.frmElastic
            elasticForm = FormEventHandlers.ResolveForm(nameParts(0))
            elasticForm.TopMost = False

            lookupValue = CType(elasticForm.Controls(StringTable.ReadString(783426)).Controls(nameParts(1)).Controls(0).Controls(nameParts(2)), System.Windows.Forms.TextBox).Text

            DictionaryAddIn.ItemPending = True


            DictionaryAddIn.IvItemNumberLookupForm.Open()


            DictionaryAddIn.ItemTarget = CStr(CallByName(sender, StringTable.ReadString(814340), CallType.Get))

            ' Setting the sort to 1 just before the Select means the Item Number case is the one
            ' taken. The other cases map each sort choice to its matching search field.
            DictionaryAddIn.IvItemNumberLookupForm.IvItemNumberLookup.SortByIvItems.Value = 1


            Select Case DictionaryAddIn.IvItemNumberLookupForm.IvItemNumberLookup.SortByIvItems.Value
                Case 1
                    'Item Number
                    DictionaryAddIn.IvItemNumberLookupForm.IvItemNumberLookup.ItemNumber.Value = lookupValue
                Case 2
                    'Item Description
                    DictionaryAddIn.IvItemNumberLookupForm.IvItemNumberLookup.ItemDescription.Value = lookupValue
                Case 3
                    'class code
                    DictionaryAddIn.IvItemNumberLookupForm.IvItemNumberLookup.ItemClassCode.Value = lookupValue
                Case 4
                    'short Name
                    DictionaryAddIn.IvItemNumberLookupForm.IvItemNumberLookup.ItemShortName.Value = lookupValue
            End Select

            ' Running the redisplay button's validate makes the lookup refresh using the seeded
            ' value.
            DictionaryAddIn.IvItemNumberLookupForm.IvItemNumberLookup.RedisplayButton.RunValidate()

        Catch ex As Exception
            Dim msg = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862415), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Friend Shared Sub OnVendorLookupClick(sender As Object, e As System.EventArgs)
        Try

            Dim lookupValue As String

            Dim nameParts(2) As String

            nameParts = CType(CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986)), String())

            Dim elasticForm As daltaDex.frmElastic
            elasticForm = FormEventHandlers.ResolveForm(nameParts(0))
            elasticForm.TopMost = False

            lookupValue = CType(elasticForm.Controls(StringTable.ReadString(783426)).Controls(nameParts(1)).Controls(0).Controls(nameParts(2)), System.Windows.Forms.TextBox).Text

            DictionaryAddIn.VendorPending = True
            DictionaryAddIn.VendorTarget = CStr(CallByName(sender, StringTable.ReadString(814340), CallType.Get))

            DictionaryAddIn.VendorLookupForm.Open()

            ' The vendor ID takes the typed text, and the name, class and user-defined filters are
            ' blanked so that earlier searches don't narrow the results.
            DictionaryAddIn.VendorLookupForm.VendorLookup.VendorId.Value = lookupValue

            DictionaryAddIn.VendorLookupForm.VendorLookup.VendorName.Value = ""

            DictionaryAddIn.VendorLookupForm.VendorLookup.VendorClassId.Value = ""

            DictionaryAddIn.VendorLookupForm.VendorLookup.UserDefined1.Value = ""

            ' Sort is set to 1 and then validated, and that validation is what refreshes the
            ' vendor list.
            DictionaryAddIn.VendorLookupForm.VendorLookup.VendorSortBy.Value = 1
            DictionaryAddIn.VendorLookupForm.VendorLookup.VendorSortBy.RunValidate()

        Catch ex As Exception
            Dim msg = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862438), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Friend Shared Sub OnPoDocumentLookupClick(sender As Object, e As System.EventArgs)
        Try

            Dim lookupValue As String

            Dim nameParts(2) As String


            nameParts = CType(CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986)), String())

            Dim elasticForm As daltaDex.frmElastic
            elasticForm = FormEventHandlers.ResolveForm(nameParts(0))
            elasticForm.TopMost = False

            lookupValue = CType(elasticForm.Controls(StringTable.ReadString(783426)).Controls(nameParts(1)).Controls(0).Controls(nameParts(2)), System.Windows.Forms.TextBox).Text

            DictionaryAddIn.PoPending = True
            DictionaryAddIn.PoTarget = CStr(CallByName(sender, StringTable.ReadString(814340), CallType.Get))


            DictionaryAddIn.PopDocumentLookup.Open()

            ' Include flag 0 and sort 1 are set before the PO number, and validating the sort
            ' field then refreshes the list.
            DictionaryAddIn.PopDocumentLookup.PopDocumentLookup.IncludeGb.Value = 0

            DictionaryAddIn.PopDocumentLookup.PopDocumentLookup.LocalSortBy.Value = 1

            DictionaryAddIn.PopDocumentLookup.PopDocumentLookup.PopPoLookup.PoNumber.Value = lookupValue

            DictionaryAddIn.PopDocumentLookup.PopDocumentLookup.LocalSortBy.RunValidate()

        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862722), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Friend Shared Sub OnSopDocumentLookupClick(sender As Object, e As System.EventArgs)
        Try

            Dim lookupValue As String
            Dim nameParts(2) As String
            ' Defaults to Date.MinValue and is passed as the date argument of the Open procedure
            ' below.
            Dim emptyDate As New Date


            nameParts = CType(CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986)), String())

            Dim elasticForm As daltaDex.frmElastic
            elasticForm = FormEventHandlers.ResolveForm(nameParts(0))
            elasticForm.TopMost = False

            lookupValue = CType(elasticForm.Controls(StringTable.ReadString(783426)).Controls(nameParts(1)).Controls(0).Controls(nameParts(2)), System.Windows.Forms.TextBox).Text

            DictionaryAddIn.SopPending = True
            DictionaryAddIn.SopTarget = CStr(CallByName(sender, StringTable.ReadString(814340), CallType.Get))

            DictionaryAddIn.SopDocumentLookup.Open()


            ' Sort, display mode, type restriction and include flag are fixed before the document
            ' number is filled in.
            DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.SopSortBy.Value = 1
            DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.LocalWhatToDisplay.Value = 0
            DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.LocalRestrictToSopType.Value = 2
            DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.IncludeGb.Value = 1

            DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.TrxSource.Value = DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.TrxSource.Value
            DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.SopType.Value = DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.SopType.Value

            DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.SopNumber.Value = lookupValue

            ' The lookup's Open procedure is invoked with the typed text as its search value. The
            ' last argument is a string table entry converted to Short, so that entry must hold a
            ' number or CShort throws.
            Dynamics.Forms.SopDocumentLookup.Procedures.Open.Invoke(1, 0, 1, 0, 0, lookupValue, "", "", "", emptyDate, 0, False, CShort(StringTable.ReadString(13384)))

            ' After the procedure call, the redisplay button's validate refreshes the list.
            DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.RedisplayButton.RunValidate()

        Catch ex As Exception
            Dim msg = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862741), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Closing is refused for as long as PoPending is True. The other pending flags do not block a
    ''' close.
    ''' </summary>
    Friend Shared Sub OnFormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs)

        If DictionaryAddIn.PoPending = True Then
            e.Cancel = True
        End If

    End Sub


    Friend Shared Sub OnSopProspectLookupClick(sender As Object, e As System.EventArgs)
        Try

            Dim lookupValue As String
            Dim nameParts(2) As String

            nameParts = CType(CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986)), String())

            Dim elasticForm As daltaDex.frmElastic
            elasticForm = FormEventHandlers.ResolveForm(nameParts(0))
            elasticForm.TopMost = False

            lookupValue = CType(elasticForm.Controls(StringTable.ReadString(783426)).Controls(nameParts(1)).Controls(0).Controls(nameParts(2)), System.Windows.Forms.TextBox).Text

            DictionaryAddIn.ProspectPending = True
            DictionaryAddIn.ProspectTarget = CStr(CallByName(sender, StringTable.ReadString(814340), CallType.Get))
            DictionaryAddIn.SopProspectLookupForm.Open()

            ' Only the prospect ID is seeded before the redisplay is triggered.
            DictionaryAddIn.SopProspectLookupForm.SopProspectLookup.ProspectId.Value = lookupValue

            DictionaryAddIn.SopProspectLookupForm.SopProspectLookup.RedisplayButton.RunValidate()

        Catch ex As Exception
            ' Unlike the other handlers, this one reports errors through
            ' DictionaryAddIn.ShowMessage, passing 0 and 16 plus a fixed button label. The
            ' returned Boolean is stored but not read.
            Dim answer As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862762), 0, 16, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub

#End Region

#End Region

End Class
End Namespace
