Imports System.Drawing.Drawing2D

Namespace daltaDex
''' <summary>
''' The add-in's panel. On an extension window it stands for one custom field and carries that
''' field's settings (name, control and data type, SQL, format ...); elsewhere it is a coloured
''' panel or menu tile, painted with a solid colour or a vertical gradient and an optional border.
''' Only the members the forms set or read are here.
''' </summary>
Public Class advPanel
    Inherits System.Windows.Forms.Panel

    Public Enum emDataType
        emFIELDSTRING
        emFIELDCUSTOM1
    End Enum

    Public Enum emControlType
        emDropdown
        emLookup
        emTree
    End Enum

    Public Enum DataTypes
        Bool
        Numeric
    End Enum

    ''' <summary>The kinds of field ControlType holds, by the names the designer's properties box reads.</summary>
    Public NotInheritable Class ControlTypes
        Public Const CheckBox As String = "CheckBox"
        Public Const Numeric As String = "NumericBox"
    End Class

    Private _hover As Boolean

    Public Sub New()
        Me.New(False)
    End Sub

    Public Sub New(ByVal isMenu As Boolean)
        MyBase.New()
        Me.DoubleBuffered = True
        Me.ResizeRedraw = True
        Me.IsMenu = isMenu
    End Sub

    Public Property IsMenu As Boolean

#Region "Field settings"
    Public Property advName As String = ""
    Public Property FieldName As String = ""
    Public Property ControlType As String = ""
    Public Property DataType As String = ""
    Public Property DataSize As String = ""
    Public Property Decimals As Integer
    Public Property MaxLength As Integer
    Public Property DefaultValue As String = ""
    Public Property Description As String = ""
    Public Property ToolTip As String = ""
    Public Property SQLScript As String = ""
    Public Property SQLTable As String = ""
    Public Property ComboValues As String = ""
    Public Property GPLink As String = ""
    Public Property RegEx As String = ""
    Public Property Casing As String = ""
    Public Property Format As String = ""
    Public Property PreviousFormat As String = ""
    Public Property DisplayOnly As Boolean
    Public Property Required As Boolean
    Public Property Scanner As Boolean
    Public Property Extend As Boolean
    Public Property PreviousExtend As Boolean
    Public Property MiddlePoint As Integer
    Public Property LocationReset As Boolean
    Public Property LocationForce As Boolean
    Public Property Values As Object
#End Region

#Region "Appearance"
    ''' <summary>
    ''' 0 to 100; below 100 the fill colours are drawn that much transparent.
    ''' </summary>
    Public Property Opacity As Integer = 100
    Public Property PanelStyle As Integer
    Public Property RoundedCorners As Boolean
    Public Property SolidFillColor As Color
    Public Property ForegroundGradient_StartColor As Color
    Public Property ForegroundGradient_EndColor As Color
    Public Property BottomLeftFillGradient_EndColor As Color
    Public Property BottomLeftBorder_StartColor As Color
    Public Property BottomLeftBorder_EndColor As Color
    Public Property BottomLeftBorder_StartWidth As Integer
    Public Property BottomLeftBorder_EndWidth As Integer
    Public Property BorderAroundTopBottom1 As Color
    Public Property BorderAroundTopBottom2 As Color
    Public Property HoverBackColor As Color
    Public Property SelectedBackColor As Color
    Public Property SelectedForeColor As Color
    Public Property ShowHighlighted As Boolean
    Public Property ShowInactive As Boolean
    Public Property ManualFontSize As Boolean
    Public Property ManualTextColor As Boolean
    Public Property CenterMenuHorizontal As Boolean
    Public Property CenterMenuVertical As Boolean
    Public Property MenuListEntries As Integer
    Public Property Menu_Position As Integer
    Public Property StatusImage As Image
    Public Property AdvBottomRightButton_BackImage As Image
    Public Property TopLeftTriangle As Image
    Public Property TopRightTriangle As Image
#End Region

    Private Function Faded(ByVal c As Color) As Color
        Dim alpha As Integer = Math.Max(0, Math.Min(100, Opacity)) * c.A \ 100
        Return Color.FromArgb(alpha, c)
    End Function

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        _hover = True
        If Not HoverBackColor.IsEmpty Then Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        _hover = False
        If Not HoverBackColor.IsEmpty Then Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim r As Rectangle = Me.ClientRectangle
        If r.Width > 0 AndAlso r.Height > 0 Then
            If _hover AndAlso Not HoverBackColor.IsEmpty Then
                Using b As New SolidBrush(Faded(HoverBackColor))
                    e.Graphics.FillRectangle(b, r)
                End Using
            ElseIf ShowHighlighted AndAlso Not SelectedBackColor.IsEmpty Then
                Using b As New SolidBrush(Faded(SelectedBackColor))
                    e.Graphics.FillRectangle(b, r)
                End Using
            ElseIf Not ForegroundGradient_StartColor.IsEmpty AndAlso Not ForegroundGradient_EndColor.IsEmpty Then
                Using b As New LinearGradientBrush(r, Faded(ForegroundGradient_StartColor), Faded(ForegroundGradient_EndColor), LinearGradientMode.Vertical)
                    e.Graphics.FillRectangle(b, r)
                End Using
            ElseIf Not SolidFillColor.IsEmpty Then
                Using b As New SolidBrush(Faded(SolidFillColor))
                    e.Graphics.FillRectangle(b, r)
                End Using
            End If
            If BottomLeftBorder_StartWidth > 0 AndAlso Not BottomLeftBorder_StartColor.IsEmpty Then
                Using p As New Pen(BottomLeftBorder_StartColor, BottomLeftBorder_StartWidth)
                    e.Graphics.DrawRectangle(p, 0, 0, r.Width - 1, r.Height - 1)
                End Using
            End If
            If StatusImage IsNot Nothing Then
                e.Graphics.DrawImage(StatusImage, r.Right - StatusImage.Width - 2, 2)
            End If
        End If
        MyBase.OnPaint(e)
    End Sub

End Class
End Namespace
