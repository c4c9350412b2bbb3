' Handles clicks from buttons on a dynamically built window: clearing a picture, editing rich text
' in a modal editor, toggling bold or yellow highlight on selected text, and attaching a file to a
' list view with its shell icon. Each handler splits the sender's ClientCommand.Value on
' backslashes and gets a form from CO_GetExtForm. It then walks a fixed chain of controls
' (D_advListView, a container named by one segment, D_Panel, a target named by a later segment) to
' reach the control it changes. Option Strict Off lets the late-bound sender.ClientCommand access
' compile. Every handler catches and discards exceptions, so a bad command string or a missing
' control leaves the window unchanged.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.ServiceModel
Imports Microsoft.DynamicsGP.BusinessConnectorForWCF
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Office.Interop
Imports daltaDex
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Variables and Constants"
    ''' <summary>
    ''' Releases the shell icon handle in CO_btnFileLoad_Click once the icon has been added to the
    ''' list view's image list.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="DestroyIcon")>
    Private Shared Function CO_DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function
#End Region


#Region "Expand Picture"
    ''' <summary>
    ''' Segment 1 of the command string names the form, segment 2 the container and segment 3 the
    ''' picture box, whose image is cleared.
    ''' </summary>
    Public Shared Sub CO_btnPicDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim JE As CO_advTitaniumGP_ExpandPic
            JE = New CO_advTitaniumGP_ExpandPic

            Dim CurrentForm As DexUIForm
            Dim PicturePath(4) As String
            ' Split replaces the five-slot array, so the segment count comes only from the string.
            ' For example, "x\Form\Row\Pic" yields indices 0 to 3, and any further index would
            ' throw.
            PicturePath = sender.ClientCommand.Value.Split("\")
            CurrentForm = CO_GetExtForm(PicturePath(1))


            Dim PicBox As System.Windows.Forms.PictureBox
            CO_advTitaniumGP_TitaniumGP.CO_ChangeWindowStatus(CType(CurrentForm, System.Windows.Forms.Form).Text)

            PicBox = CType(CType(CurrentForm, System.Windows.Forms.Control).Controls(D_advListView).Controls(PicturePath(2)).Controls(D_Panel).Controls(PicturePath(3)), PictureBox)
            PicBox.Image = Nothing

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the target box's RTF into a modal editor and writes the editor's RTF back after the
    ''' dialog closes. The DialogResult is not checked.
    ''' </summary>
    Public Shared Sub CO_btnEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim PicturePath() As String
            ReDim PicturePath(UBound(D_TitaniumGPClickerCommand) - 3)
            Dim CutFeature As String
            CutFeature = System.IO.Path.GetTempPath


            Dim frmRTFEdit As CO_advTitaniumGP_frmRTFEdit
            frmRTFEdit = New CO_advTitaniumGP_frmRTFEdit

            Dim CurrentForm As DexUIForm
            Dim rtfbox2 As daltaDex.advRichTextBox
            Try
                ' The form name is fixed, so only segments 3 and 4 are read here. Segment 2 is
                ' ignored.
                PicturePath = sender.ClientCommand.Value.Split("\")
                CurrentForm = CO_GetExtForm("AddEmailTaskPaneWindowElastic")
                ' The form's TopMost follows the shared CO_TopMostRTFEditor flag while the editor
                ' is open.
                CurrentForm.TopMost = CO_TopMostRTFEditor
                rtfbox2 = CType(CType(CurrentForm, System.Windows.Forms.Control).Controls(D_advListView).Controls(PicturePath(3)).Controls(D_Panel).Controls(PicturePath(4)), advRichTextBox)
                If DexGlobals.IsModalWindowOpen Then
                End If
                frmRTFEdit.CO_RichTextBox1().Rtf = rtfbox2.Rtf
                Dim dr1 As DialogResult = frmRTFEdit.ShowDialog()
                rtfbox2.Rtf = frmRTFEdit.CO_RichTextBox1().Rtf
            Catch ring As System.Exception
                ' If any step of the first attempt fails, including a missing segment 3 or 4, it
                ' retries with segments 6 and 7. A failure in the retry falls through to the outer
                ' Catch.
                rtfbox2 = CType(CType(CurrentForm, System.Windows.Forms.Control).Controls(D_advListView).Controls(PicturePath(6)).Controls(D_Panel).Controls(PicturePath(7)), advRichTextBox)
                frmRTFEdit.CO_RichTextBox1().Rtf = rtfbox2.Rtf
                Dim dr2 As DialogResult = frmRTFEdit.ShowDialog()
                rtfbox2.Rtf = frmRTFEdit.CO_RichTextBox1().Rtf
            Finally
                ' Disposes the editor whichever path ran, or if both failed.
                frmRTFEdit.Dispose()
            End Try


        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Reads segments 3 and 4 on the fixed form and toggles bold on the current selection, keeping
    ''' the other style flags.
    ''' </summary>
    Public Shared Sub CO_btnBold_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try


            Dim PicturePath() As String
            ReDim PicturePath(UBound(D_TitaniumGPClickerCommand) - 3)
            PicturePath = sender.ClientCommand.Value.Split("\")

            Dim CurrentForm As DexUIForm
            Dim rtfbox2 As daltaDex.advRichTextBox
            CurrentForm = CO_GetExtForm("AddEmailTaskPaneWindowElastic")
            CO_advTitaniumGP_TitaniumGP.CO_ChangeWindowStatus(CType(CurrentForm, System.Windows.Forms.Form).Text)
            rtfbox2 = CType(CType(CurrentForm, System.Windows.Forms.Control).Controls(D_advListView).Controls(PicturePath(3)).Controls(D_Panel).Controls(PicturePath(4)), advRichTextBox)


            ' RichTextBox returns Nothing for SelectionFont when the selection mixes fonts, so the
            ' Catch is hit and nothing changes. A new Font built from a style replaces the whole
            ' style, so the existing style is carried over with only the bold flag changed.
            If rtfbox2.SelectionFont.Bold = True Then
                Select Case rtfbox2.SelectionFont.Italic
                    Case True
                        ' For example, Bold Or Italic (3) And Not Bold (1) leaves Italic (2).
                        rtfbox2.SelectionFont = New System.Drawing.Font(rtfbox2.SelectionFont, rtfbox2.SelectionFont.Style And Not FontStyle.Bold)
                    Case Else
                        rtfbox2.SelectionFont = New System.Drawing.Font(rtfbox2.SelectionFont, rtfbox2.SelectionFont.Style And Not FontStyle.Bold)
                End Select
            ElseIf rtfbox2.SelectionFont.Bold = 0 Then
                Select Case rtfbox2.SelectionFont.Italic
                    Case True
                        ' For example, Regular (0) Or Bold (1) gives Bold (1). Italic (2) Or Bold
                        ' gives 3.
                        rtfbox2.SelectionFont = New System.Drawing.Font(rtfbox2.SelectionFont, rtfbox2.SelectionFont.Style Or FontStyle.Bold)
                    Case Else
                        rtfbox2.SelectionFont = New System.Drawing.Font(rtfbox2.SelectionFont, rtfbox2.SelectionFont.Style Or FontStyle.Bold)
                End Select
            End If

            ' Returns keyboard focus from the clicked button to the text box.
            rtfbox2.Focus()
        Catch ex As Exception
            Err.Clear()

        End Try
    End Sub

    ''' <summary>
    ''' Unlike bold, the form name here comes from segment 2 of the command string.
    ''' </summary>
    Public Shared Sub CO_btnHighlight_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim PicturePath() As String
            ReDim PicturePath(4)
            PicturePath = sender.ClientCommand.Value.Split("\")


            Dim CurrentForm As DexUIForm
            Dim rtfbox2 As daltaDex.advRichTextBox
            CurrentForm = CO_GetExtForm(PicturePath(2))
            CO_advTitaniumGP_TitaniumGP.CO_ChangeWindowStatus(CType(CurrentForm, System.Windows.Forms.Form).Text)
            rtfbox2 = CType(CType(CurrentForm, System.Windows.Forms.Control).Controls(D_advListView).Controls(PicturePath(3)).Controls(D_Panel).Controls(PicturePath(4)), advRichTextBox)

            ' Yellow is the only value treated as highlighted. Any other back color is switched to
            ' yellow.
            If rtfbox2.SelectionBackColor = System.Drawing.Color.Yellow Then
                rtfbox2.SelectionBackColor = System.Drawing.Color.Transparent
            Else
                rtfbox2.SelectionBackColor = System.Drawing.Color.Yellow
            End If
            rtfbox2.Focus()
        Catch ex As Exception
            Err.Clear()

        End Try
    End Sub
#End Region


#Region "File Attachment"


    ''' <summary>
    ''' Lets the user pick a file and adds it as an item in the advListView named by segments 3 and
    ''' 4, shown with the file's shell icon.
    ''' </summary>
    Public Shared Sub CO_btnFileLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            Dim PicturePath() As String
            ReDim PicturePath(UBound(D_TitaniumGPClickerCommand) - 3)

            Dim LoadingImageList As ImageList
            LoadingImageList = New ImageList

            PicturePath = sender.ClientCommand.Value.Split("\")

            Dim CurrentForm As DexUIForm

            CurrentForm = CO_GetExtForm("AddEmailTaskPaneWindowElastic")
            CurrentForm.TopMost = CO_TopMostForms
            ' The list view is kept in shared CO_TempListView, so later code sees the one most
            ' recently targeted.
            CO_TempListView = CType(CType(CurrentForm, System.Windows.Forms.Control).Controls.Item(D_advListView).Controls(PicturePath(3)).Controls.Item(D_Panel).Controls(PicturePath(4)), advListView)


            'Creating a list of the images so that we never reuse the wrong image
            CO_TempListView.FileIcons.ImageSize = New Size(50, 50)
            CO_TempListView.FileIcons.ColorDepth = Windows.Forms.ColorDepth.Depth32Bit
            ' One FileIcons list serves both views, so each item's icon index is valid in either
            ' view mode. Icons pile up across clicks rather than being replaced.
            CO_TempListView.SmallImageList = CO_TempListView.FileIcons
            CO_TempListView.LargeImageList = CO_TempListView.FileIcons

            ' Code to pull icon from file.
            Dim PathofFile As String
            Dim fi As FileInfo
            Dim sfi As New CO_advTitaniumGP_TitaniumGP.CO_SHFILEINFO
            Dim retVal As IntPtr, IconRetVal As IntPtr
            Dim iconHandle As Icon


            'Select the file location and set the original directory to the blank file forms directory
            Dim dlg As New OpenFileDialog()
            dlg.InitialDirectory = D_BlankFileForms 'Set Original Directory to Blank File Form Folder
            dlg.Filter = "All files (*.*)|*.*"
            dlg.FilterIndex = 2
            dlg.RestoreDirectory = True

            ' Pads the string fields to 260 and 80 characters, the fixed sizes of the Win32
            ' SHFILEINFO display-name and type-name fields.
            sfi.CO_szDisplayName = New String(Chr(0), 260)
            sfi.CO_szTypeName = New String(Chr(0), 80)

            If dlg.ShowDialog() = DialogResult.OK Then
                PathofFile = dlg.FileName
                fi = New FileInfo(PathofFile)

                retVal = CO_advTitaniumGP_TitaniumGP.CO_SHGetFileInfo(PathofFile, CO_SHGFI_LARGEICON, sfi, Marshal.SizeOf(sfi), CO_SHGFI_SYSICONINDEX)
                ' sfi is filled by the call, and its CO_hIcon is read on the next line to build
                ' the icon.
                IconRetVal = CO_advTitaniumGP_TitaniumGP.CO_SHGetFileInfo(PathofFile, CO_SHGFI_ICON, sfi, Marshal.SizeOf(sfi), CO_SHGFI_ICON)
                iconHandle = Icon.FromHandle(sfi.CO_hIcon)
                CO_TempListView.FileIcons.Images.Add(iconHandle)
                CO_DestroyIcon(sfi.CO_hIcon)
                ' The new icon is last in the list. With two earlier icons, the index is 3 - 1 =
                ' 2, which the new item uses.
                CO_advTitaniumGP_TitaniumGP.CO_IconIndex = CO_TempListView.FileIcons.Images.Count() - 1
                ' Shows only the file name. Tag keeps the full path for code that later reads the
                ' item.
                Dim lvi As ListViewItem = CO_TempListView.Items.Add(fi.Name, CO_advTitaniumGP_TitaniumGP.CO_IconIndex)
                lvi.Tag = PathofFile
            End If
            dlg.Dispose()
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
End Namespace
