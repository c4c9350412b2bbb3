Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' App's own forms whose code runs without DictionaryAddIn (which can't load here: see AppCoreTests),
''' each driven through its own button on a thread of its own, as the host runs its windows.
''' </summary>
<Collection("A add-in on the host's database")>
Public Class AppFormsTests

    ''' <summary>
    ''' The configuration window's Features button shows the cloud panel, with the address validation
    ''' settings' button.
    ''' </summary>
    <Fact>
    Public Sub ConfigurationFeaturesButtonShowsTheCloudPanel()
        AFormsTests.OnWindowThread(Sub()
                                       Using config As New App.ConfigForm
                                           config.Show()
                                           config.btn_P_Features.PerformClick()
                                           Assert.True(config.pnlCloud.Visible)
                                           Assert.False(config.pnlHome.Visible)
                                           Assert.True(config.btnAddressValidation.Visible)
                                       End Using
                                   End Sub)
    End Sub

    ''' <summary>
    ''' The remote command's countdown shows who asks for what, and its Cancel button closes it before
    ''' the command runs.
    ''' </summary>
    <Fact>
    Public Sub RemoteCommandCountdownCancelClosesItBeforeTheCommandRuns()
        AFormsTests.OnWindowThread(Sub()
                                       Dim countdown As New App.CommandCountdownForm With {.Command = "Log out", .Message = "Closing for the night", .Requestor = "sa"}
                                       countdown.Show()
                                       Assert.Equal("Log out", countdown.lblCommand.Text)
                                       Assert.Contains("sa", countdown.lblRequestor.Text)
                                       countdown.btnCancelCommand.PerformClick()
                                       Assert.True(countdown.IsDisposed)
                                   End Sub)
    End Sub

    ''' <summary>
    ''' The remote command's countdown closed with its close box counts no further, so the command
    ''' never runs after it.
    ''' </summary>
    <Fact>
    Public Sub RemoteCommandCountdownClosedByItsCloseBoxCountsNoFurther()
        AFormsTests.OnWindowThread(Sub()
                                       Dim countdown As New App.CommandCountdownForm With {.Command = "Log out", .Message = "Closing for the night", .Requestor = "sa"}
                                       countdown.Show()
                                       countdown.Close()
                                       Dim until As Date = Now.AddSeconds(1.5)
                                       Do While Now < until
                                           Windows.Forms.Application.DoEvents()
                                           Threading.Thread.Sleep(20)
                                       Loop
                                       Assert.Equal("10", countdown.lblTimer.Text)
                                   End Sub)
    End Sub

    ''' <summary>
    ''' The extension window designer opens at its start page (its module images come from the form's
    ''' resources) and its Text Box tool adds a field to the design.
    ''' </summary>
    <Fact>
    Public Sub DesignerOpensAndItsTextBoxToolAddsAField()
        AFormsTests.OnWindowThread(Sub()
                                       Using designer As New App.ControlDesignerForm
                                           designer.Show()
                                           Assert.True(designer.pnl_ED_Start.Visible)
                                           ' The designer's states are named by hidden strings, so the tool bar is shown here as the
                                           ' Designer state shows it.
                                           designer.pnl_ED_Designer.Visible = True
                                           designer.btn_D_TextBox.Visible = True
                                           designer.btn_D_TextBox.PerformClick()
                                           Assert.Equal(1, designer.panelDesigner.Controls.Count)
                                       End Using
                                   End Sub)
    End Sub

    ''' <summary>
    ''' A check box added after a field was moved down goes below that field, not over it.
    ''' </summary>
    <Fact>
    Public Sub DesignerCheckBoxToolPlacesTheFieldBelowAMovedField()
        AFormsTests.OnWindowThread(Sub()
                                       Using designer As New App.ControlDesignerForm
                                           designer.Show()
                                           designer.pnl_ED_Designer.Visible = True
                                           designer.btn_D_TextBox.Visible = True
                                           designer.btn_D_CheckBox.Visible = True
                                           designer.btn_D_TextBox.PerformClick()
                                           Dim text As Control = designer.panelDesigner.Controls(0)
                                           text.Top += 30
                                           designer.btn_D_CheckBox.PerformClick()
                                           Dim check As Control = designer.panelDesigner.Controls(1)
                                           Assert.True(check.Top >= text.Bottom, "check box at " & check.Top & ", text box ends at " & text.Bottom)
                                       End Using
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Clearing the design (as erasing, resetting or loading a window does) drops the unsaved-changes
    ''' mark from the title and frees the removed fields.
    ''' </summary>
    <Fact>
    Public Sub DesignerClearDropsTheChangeMarkAndFreesTheFields()
        AFormsTests.OnWindowThread(Sub()
                                       Using designer As New App.ControlDesignerForm
                                           designer.Show()
                                           designer.pnl_ED_Designer.Visible = True
                                           designer.btn_D_TextBox.Visible = True
                                           designer.btn_D_TextBox.PerformClick()
                                           Dim field As Control = designer.panelDesigner.Controls(0)
                                           Assert.EndsWith(" *", designer.Text)
                                           GetType(App.ControlDesignerForm).GetMethod("ClearElasticWindow", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(designer, Nothing)
                                           Assert.False(designer.Text.EndsWith("*"), designer.Text)
                                           Assert.True(field.IsDisposed)
                                       End Using
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Deleting a field removes every panel that carries its name, also two that stand side by side
    ''' (as a loaded design can have them).
    ''' </summary>
    <Fact>
    Public Sub DesignerDeleteRemovesBothAdjacentPanelsOfTheName()
        AFormsTests.OnWindowThread(Sub()
                                       Using designer As New App.ControlDesignerForm
                                           designer.Show()
                                           designer.pnl_ED_Designer.Visible = True
                                           designer.btn_D_TextBox.Visible = True
                                           designer.btn_D_TextBox.PerformClick()
                                           designer.btn_D_TextBox.PerformClick()
                                           Dim first As daltaDex.advPanel = designer.panelDesigner.Controls(0)
                                           CType(designer.panelDesigner.Controls(1), daltaDex.advPanel).advName = first.advName
                                           ' the user clicks the field, which selects it, and chooses Delete in its menu
                                           GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(first, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                                           GetType(App.ControlDesignerForm).GetMethod("DeleteControl", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(designer, New Object() {Nothing, EventArgs.Empty})
                                           Assert.Equal(0, designer.panelDesigner.Controls.Count)
                                       End Using
                                   End Sub)
    End Sub

    ''' <summary>
    ''' The SQL window's text tidy-up drops a closing GO line but leaves a last word that merely ends
    ''' in "go".
    ''' </summary>
    <Fact>
    Public Sub SqlTidyUpDropsAClosingGoLineButKeepsAWordEndingInGo()
        AFormsTests.OnWindowThread(Sub()
                                       Using details As New App.DetailsForm
                                           Assert.Equal("SELECT 1", details.NormalizeMultilineText("SELECT 1" & vbCrLf & "GO"))
                                           Assert.Contains("FROM CARGO", details.NormalizeMultilineText("SELECT *" & vbCrLf & "FROM CARGO"))
                                       End Using
                                   End Sub)
    End Sub

End Class
