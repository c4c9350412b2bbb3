' Lets the user build a layout by dragging tool buttons onto the designer panel. Each tool's
' MouseDown sets the shared CO_MouseIsDown flag, its MouseMove starts a text drag carrying a
' braced tag such as {TEXTBOX}, and its MouseUp clears the flag. CO_panelDesigner_DragEnter
' decides which drops the panel accepts. CO_panelDesigner_DragDrop reads the tag, turns the drop
' point into panel coordinates and calls the matching CO_Add method. Option Compare Text makes
' string comparisons in this file ignore letter case, including the tag Select Case.
Option Compare Text

Imports System
Imports System.IO
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing

Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports SmartList = Microsoft.Dexterity.Applications.SmartListBuilder
Imports Fixed = Microsoft.Dexterity.Applications.FixedAssetsDictionary
Imports COLLECTIONS = Microsoft.Dexterity.Applications.AdvTrexCollectionsDictionary
Imports ANALYTICAL = Microsoft.Dexterity.Applications.AnalyticalAccountingDictionary
Imports PROJECT = Microsoft.Dexterity.Applications.ProjectAccountingDictionary
Imports HUMAN = Microsoft.Dexterity.Applications.HumanResourcesDictionary
Imports FIELD = Microsoft.Dexterity.Applications.FieldServiceDictionary
Imports MFG = Microsoft.Dexterity.Applications.ManufacturingDictionary

Imports Dialogs = Microsoft.Dexterity.Applications.Dialogs
Imports KeyEvents = System.Windows.Forms.Keys
Imports MouseEvents = System.Windows.Forms.MouseEventArgs

Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

#Region "Events"

    ''' <summary>
    ''' Completes a drag onto the designer panel by adding the control named in the dragged text at
    ''' the point where it was dropped.
    ''' </summary>
    Private Sub CO_panelDesigner_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles CO_panelDesigner.DragDrop
        Dim sToolTag As String

        Try

            ' A drop that carries no text, such as a file drop that DragEnter accepted, gives
            ' Nothing here. It then matches no Case below, so nothing is added.
            sToolTag = DirectCast(e.Data.GetData(DataFormats.Text), String)

            ' Each Case string must equal the tag a tool source passes to DoDragDrop. Because of
            ' Option Compare Text, "{textbox}" would match too. An unrecognised tag falls through
            ' and adds nothing.
            Select Case sToolTag
                Case "{TEXTBOX}"
#If CONFIG = "Debug" Then
                    ' In Debug builds, execution pauses here when a debugger is attached.
                    Debugger.Break()
#End If
                    ' e.X and e.Y are screen coordinates, so every enclosing offset is subtracted,
                    ' along with 5 more pixels. Example: e.X 900, form Left 100, tab control Left
                    ' 10, SplitterDistance 200, pnlDrawing Left 5, tabDesigner Left 3,
                    ' panelDesigner Left 2 gives 900-100-10-200-5-3-2-5 = 575. The splitter is
                    ' subtracted only from X, so the code treats it as shifting content sideways
                    ' alone. Every Case repeats these two expressions, so a layout change must be
                    ' made in all of them.
                    Call CO_AddTextBox(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                            , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                            , False, False)

                Case "{NUMERICBOX}"
                    ' The two trailing flags differ per tool. Numeric and check boxes pass True,
                    ' False; picture boxes and labels pass False, True; the rest pass False,
                    ' False. Keep each pair with its Case when editing.
                    Dim oNewPanel As daltaDex.advPanel = CO_AddNumericBox(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                                                , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                                                , True, False)

                Case "{CHECKBOX}"
                    Dim oNewPanel As daltaDex.advPanel = CO_AddCheckBox(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                                                , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                                                , True, False)

                Case "{PICTUREBOX}"
                    Dim oNewPanel As daltaDex.advPanel = CO_AddPictureBox(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                                                        , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                                                        , False, True)


                Case "{COMBOBOX}"
                    Call CO_AddComboBox(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                            , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                            , False, False)

                Case "{COMMENT}"
                    Dim oNewPanel As daltaDex.advPanel = CO_AddComments(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                                    , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                                    , False, False)

                Case "{LABEL}"
                    Dim oNewPanel As daltaDex.advPanel = CO_AddLabel(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                                        , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                                        , False, True)

                Case "{DATE}"
                    Call CO_AddDate(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                            , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                            , False, False)

                Case "{FILE EXPLORER}"
                    Dim oNewPanel As daltaDex.advPanel = CO_AddFiles(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                                        , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                                        , False, False)

                Case "{GRID}"
                    Call CO_AddGrid(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                        , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                        , False, False)

                Case "{LOOKUP}"
                    Dim oNewPanel As daltaDex.advPanel = CO_AddLookup(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                                            , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                                            , False, False)

                Case "{TREEVIEW}"
                    Dim oNewPanel As daltaDex.advPanel = CO_AddTreeView(e.X - Me.Left - CO_tabControlDemo.Left - CO_SplitContainer2.SplitterDistance - CO_pnlDrawing.Left - CO_tabDesigner.Left - CO_panelDesigner.Left - 5 _
                                                            , e.Y - Me.Top - CO_tabControlDemo.Top - CO_pnlDrawing.Top - CO_tabDesigner.Top - CO_panelDesigner.Top - 5 _
                                                            , False, False)


            End Select
        Catch ex As Exception
            ' Failures in reading the drag data or in any CO_Add call end up here. The exception
            ' text is shown with a title naming this handler, and the drop is abandoned.
            Dim Response As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "advTitaniumGP Elastic - Thrown from [CO_panelDesigner_DragDrop]", vbExclamation, 1, "", Color.Gold)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the effect the panel reports while a drag passes over it. DragDrop only fires for drags
    ''' given an effect other than None.
    ''' </summary>
    Private Sub CO_panelDesigner_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles CO_panelDesigner.DragEnter
        Try
            ' File drops are allowed as a copy, but DragDrop only acts on text, so accepting one
            ' adds no control.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
#If CONFIG = "Debug" Then
                Debugger.Break()
#End If
                e.Effect = DragDropEffects.Copy
            ElseIf e.Data.GetDataPresent(DataFormats.Text) Then
                ' Tool drags offer DragDropEffects.All, so answering All lets the panel accept
                ' them.
                e.Effect = DragDropEffects.All
            Else : e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception

        End Try
    End Sub

#Region "tsTextBox"

    ''' <summary>
    ''' CO_MouseIsDown is a single flag shared by all tool buttons. It records that a press began on
    ''' a tool, so a later mouse move can turn into a drag.
    ''' </summary>
    Private Sub CO_tsTextBox_MouseDown(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsTextBox.MouseDown
        CO_MouseIsDown = True
    End Sub
    Private Sub CO_tsTextBox_MouseMove(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsTextBox.MouseMove
        Try
            ' Moving the mouse without a press on this tool starts no drag.
            If CO_MouseIsDown Then
                ' DoDragDrop runs until the drag is dropped or cancelled. During that time the
                ' panel's DragEnter and DragDrop handlers run, so the control is already added
                ' when this call returns.
                Dim dropEffect As DragDropEffects = CO_tsTextBox.DoDragDrop("{TEXTBOX}", DragDropEffects.All)
            End If
            ' Cleared after every move, so one press starts at most one drag. The moves that
            ' follow a finished drag do not start another.
            CO_MouseIsDown = False
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Covers a click with no movement, so the next hover over the button does not begin a drag.
    ''' </summary>
    Private Sub CO_tsTextBox_MouseUp(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsTextBox.MouseUp
        CO_MouseIsDown = False
    End Sub

#End Region

#Region "tsNumericBox"

    Private Sub CO_tsNumericBox_MouseDown(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsNumericBox.MouseDown
        CO_MouseIsDown = True
    End Sub
    ''' <summary>
    ''' Same pattern as the text box tool, but with the {NUMERICBOX} tag that DragDrop maps to
    ''' CO_AddNumericBox.
    ''' </summary>
    Private Sub CO_tsNumericBox_MouseMove(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsNumericBox.MouseMove
        Try
            If CO_MouseIsDown Then
#If CONFIG = "Debug" Then
                Debugger.Break()
#End If
                ' Pauses in Debug builds before the drag begins. The returned effect is not kept.
                Call CO_tsNumericBox.DoDragDrop("{NUMERICBOX}", DragDropEffects.All)
            End If
            CO_MouseIsDown = False
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Resets the shared flag so a click without a drag leaves no pending press.
    ''' </summary>
    Private Sub CO_tsNumericBox_MouseUp(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsNumericBox.MouseUp
        CO_MouseIsDown = False
    End Sub

#End Region

#Region "tsCheckBox"

    Private Sub CO_tsCheckBox_MouseDown(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsCheckBox.MouseDown
        CO_MouseIsDown = True
    End Sub
    ''' <summary>
    ''' Starts a {CHECKBOX} drag on the first move after a press on this tool, which leads to
    ''' CO_AddCheckBox on drop.
    ''' </summary>
    Private Sub CO_tsCheckBox_MouseMove(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsCheckBox.MouseMove
        Try
            If CO_MouseIsDown Then
#If CONFIG = "Debug" Then
                Debugger.Break()
#End If
                Call CO_tsCheckBox.DoDragDrop("{CHECKBOX}", DragDropEffects.All)
            End If
            CO_MouseIsDown = False
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the shared press flag when the button is released.
    ''' </summary>
    Private Sub CO_tsCheckBox_MouseUp(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsCheckBox.MouseUp
        CO_MouseIsDown = False
    End Sub

#End Region

#Region "tsPictureBox"

    Private Sub CO_tsPictureBox_MouseDown(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsPictureBox.MouseDown
        CO_MouseIsDown = True
    End Sub
    ''' <summary>
    ''' Starts a {PICTUREBOX} drag on the first move after a press on this tool, which leads to
    ''' CO_AddPictureBox on drop.
    ''' </summary>
    Private Sub CO_tsPictureBox_MouseMove(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsPictureBox.MouseMove
        Try
            If CO_MouseIsDown Then
#If CONFIG = "Debug" Then
                Debugger.Break()
#End If
                Call CO_tsPictureBox.DoDragDrop("{PICTUREBOX}", DragDropEffects.All)
            End If
            CO_MouseIsDown = False
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the shared press flag when the button is released.
    ''' </summary>
    Private Sub CO_tsPictureBox_MouseUp(ByVal sender As Object, ByVal e As MouseEvents) Handles CO_tsPictureBox.MouseUp
        CO_MouseIsDown = False
    End Sub

#End Region

#End Region

End Class
End Namespace
