' Event handlers and a check that tie Dexterity form and window events to stored-procedure runs
' and validation. Each one takes a late-bound control, finds its DictionaryForm by testing the
' control, its parent and its grandparent for that exact type, and then calls RunStoredProcedure
' or Validate. IsEnabled gates all of them, and FlagBit9 also gates all but HandleWindowClosing.
' HandleWindowClosing also stores the closing window in shared fields picked by the form's name.
' Any exception is shown in a message box and not rethrown.
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class DictionaryAddIn




    ''' <summary>
    ''' Decides whether a form may close, using the stored procedure's result. The control is
    ''' Object, so ParentContainer is late-bound, and a control without that member throws into the
    ''' Catch below.
    ''' </summary>
    Shared Sub HandleFormClosing(ByVal control As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try

            If Not IsEnabled Then
                Exit Sub
            End If

            If Not FlagBit9 Then
                Exit Sub
            End If

            Dim form As Microsoft.Dexterity.Bridge.DictionaryForm
            ' The tests use exact type equality, so a subclass of DictionaryForm matches none of
            ' them. The control itself is tested first, so ParentContainer is never read when the
            ' control is already the form.
            If control.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                form = DirectCast(control, Microsoft.Dexterity.Bridge.DictionaryForm)
            ElseIf control.ParentContainer.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                form = DirectCast(control.ParentContainer.ParentContainer, Microsoft.Dexterity.Bridge.DictionaryForm)
            ElseIf control.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                form = DirectCast(control.ParentContainer, Microsoft.Dexterity.Bridge.DictionaryForm)
            Else
                form = Nothing
            End If

            If form Is Nothing Then Exit Sub

            If form.GetType IsNot GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then Exit Sub

            ' Closing is allowed by default here, so an exception thrown inside RunStoredProcedure
            ' leaves Cancel False and the form still closes.
            e.Cancel = False

            ' The procedure key is the literal "FormTabPage" when the control's runtime type name
            ' is FormTabPage, and the control's Name otherwise. A True result lets the close go
            ' ahead and False cancels it.
            If RunStoredProcedure(form, If(control.GetType().Name.ToString().Trim() = "FormTabPage", "FormTabPage", control.Name.ToString())) Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If

        Catch ex As Exception
            ' The exception message is shown and the event goes on with whatever Cancel held when
            ' it was thrown.
            Dim result As DialogResult = MessageBox.Show(ex.Message, "Global Freight Functions")
        End Try


    End Sub

    ''' <summary>
    ''' Gives True only when the gates pass, a DictionaryForm is found and the stored procedure
    ''' keyed by FormTabPage or by string 110444 reports success. If an exception is caught, the
    ''' function ends without a Return, so VB returns the Boolean default, False.
    ''' </summary>
    Shared Function IsSopEntryForm(ByVal control As Object) As Boolean
        Try

            If Not IsEnabled Then
                Return False
            End If

            If Not FlagBit9 Then
                Return False
            End If

            Dim form As Microsoft.Dexterity.Bridge.DictionaryForm
            If control.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                form = DirectCast(control, Microsoft.Dexterity.Bridge.DictionaryForm)
            ElseIf control.ParentContainer.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                form = DirectCast(control.ParentContainer.ParentContainer, Microsoft.Dexterity.Bridge.DictionaryForm)
            ElseIf control.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                form = DirectCast(control.ParentContainer, Microsoft.Dexterity.Bridge.DictionaryForm)
            Else : Return False
            End If

            If form.GetType IsNot GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then Return False

            Dim ret = False
            If RunStoredProcedure(form, If(control.GetType().Name.ToString().Trim() = "FormTabPage", "FormTabPage", StringTable.ReadString(110444))) Then
                ret = True
            Else
                ret = False
            End If

            Return ret
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show(ex.Message, "Global Freight Functions")
        End Try


    End Function

    ''' <summary>
    ''' Runs the procedure keyed by string 110340 when a form is shown. Only the grandparent and the
    ''' parent are tested, so a control that is itself the form is not matched and the handler
    ''' exits.
    ''' </summary>
    Shared Sub HandleFormShown(ByVal control As Object, ByVal e As System.EventArgs)
        Try
            If Not IsEnabled Then
                Exit Sub
            End If

            If Not FlagBit9 Then
                Exit Sub
            End If

            Dim form As Microsoft.Dexterity.Bridge.DictionaryForm
            If control.ParentContainer.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                form = DirectCast(control.ParentContainer.ParentContainer, Microsoft.Dexterity.Bridge.DictionaryForm)
            ElseIf control.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                form = DirectCast(control.ParentContainer, Microsoft.Dexterity.Bridge.DictionaryForm)
            Else
                form = Nothing
            End If

            If form Is Nothing Then Exit Sub

            If form.GetType IsNot GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then Exit Sub

            RunStoredProcedure(form, StringTable.ReadString(110340))
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show(ex.Message, "Global Freight Functions")
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the handlers above, this one is not gated by FlagBit9. It needs both a form and a
    ''' window to be found before it records or validates anything.
    ''' </summary>
    Shared Sub HandleWindowClosing(ByVal control As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            If Not IsEnabled Then
                Exit Sub
            End If

            Dim form As Microsoft.Dexterity.Bridge.DictionaryForm
            If control.ParentContainer.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                form = DirectCast(control.ParentContainer.ParentContainer, Microsoft.Dexterity.Bridge.DictionaryForm)
            ElseIf control.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then
                form = DirectCast(control.ParentContainer, Microsoft.Dexterity.Bridge.DictionaryForm)
            Else
                form = Nothing
            End If

            Dim win As Microsoft.Dexterity.Bridge.Window
            If control.ParentContainer.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.ScrollingWindow) Then
                win = control.ParentContainer.ParentContainer
            ElseIf control.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.ScrollingWindow) Then
                win = control.ParentContainer
            ElseIf control.GetType() Is GetType(Microsoft.Dexterity.Bridge.ScrollingWindow) Then
                win = control
            Else
                win = Nothing
            End If

            ' The window is chosen by exact Window type, checking the grandparent, then the
            ' parent, then the control. The value set here is the one the later checks use.
            If control.ParentContainer.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.Window) Then
                win = control.ParentContainer.ParentContainer
            ElseIf control.ParentContainer.GetType() Is GetType(Microsoft.Dexterity.Bridge.Window) Then
                win = control.ParentContainer
            ElseIf control.GetType() Is GetType(Microsoft.Dexterity.Bridge.Window) Then
                win = control
            Else
                win = Nothing
            End If

            If form Is Nothing Then Exit Sub
            If win Is Nothing Then Exit Sub

            If form.GetType IsNot GetType(Microsoft.Dexterity.Bridge.DictionaryForm) Then Exit Sub

            If win.GetType IsNot GetType(Microsoft.Dexterity.Bridge.Window) Then Exit Sub

            ' These are substring matches on FullName and are not exclusive, so a name containing
            ' two phrases fills both fields. Each field keeps the last matching window until
            ' another close replaces it.
            If form.FullName.ToString().Contains("Sales Transaction Entry") Then
                SalesTransactionEntryWindow = win
            End If

            If form.FullName.ToString().Contains("Sales Order Processing Entry") Then
                SalesOrderProcessingEntryWindow = win
            End If

            If form.FullName.ToString().Contains("Receiving Transactions Entry") Then
                ReceivingTransactionsEntryWindow = win
            End If

            If form.FullName.ToString().Contains("Sales Quote Entry") Then
                SalesQuoteEntryWindow = win
            End If

            If form.FullName.ToString().Contains("Purchase Return Entry") Then
                PurchaseReturnEntryWindow = win
            End If


            If form.FullName.ToString().Contains("Ship Via History Entry") Then
                ShipViaHistoryEntryWindow = win
            End If

            If form.FullName.ToString().Contains("Item Number Lookup") Then
                ItemNumberLookupWindow = win
            End If


            ' When Validate fails, the close is cancelled. For the sales transaction entry form,
            ' the item number field in EntryWindow's line scroll is also focused, cleared and
            ' revalidated, so the user is sent back to that field.
            If Not Validate(form, win) Then
                e.Cancel = True
                If form.FullName.ToString().Contains("Sales Transaction Entry") Then
                    EntryWindow.LineScroll.ItemNumber.Focus()
                    EntryWindow.LineScroll.ItemNumber.Value = ""
                    EntryWindow.LineScroll.ItemNumber.RunValidate()
                End If
            End If

        Catch ex As Exception
            ' After an exception, Cancel keeps its earlier value, which is False unless the
            ' Validate branch had already set it.
            Dim result As DialogResult = MessageBox.Show(ex.Message, "Global Freight Functions")
        End Try


    End Sub
End Class
End Namespace
