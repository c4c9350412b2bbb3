' Stand-in for the ERP host's .NET API (namespace Microsoft.Dexterity.Shell): the Windows Forms base form of the
' add-in's own windows and the host's look-and-feel providers, written from the add-in's calls. The providers only
' remember what they are told; there is no host look to apply.
Imports System.Windows.Forms

Namespace Microsoft.Dexterity.Shell

    Public Enum DexButtonType
        Normal = 0
        None = 1
        Field = 2
        Image = 3
        ToolbarButton = 4
        ToolbarWithSeparator = 5
        Process = 6
        Cancel = 7
    End Enum

    <AttributeUsage(AttributeTargets.Class, AllowMultiple:=False)>
    Partial Public NotInheritable Class WCCompliantWindowAttribute
        Inherits Attribute
        Public Sub New(compliant As Boolean)
            Me.Compliant = compliant
        End Sub
        Public ReadOnly Property Compliant As Boolean
    End Class

    ''' <summary>The host's state that a form checks before it acts.</summary>
    Partial Public NotInheritable Class DexGlobals
        Private Sub New()
        End Sub
        Public Shared Property IsModalWindowOpen As Boolean
        Public Shared Property IsBackgroundProcessPending As Boolean
        Public Shared Property BackgroundProcessesPending As Integer
        Public Shared Property InCommonDialog As Boolean
    End Class

    ''' <summary>Sets the host look of a button (remembered per button).</summary>
    Partial Public Class DexButtonProvider
        Inherits Component
        Private Shared ReadOnly Types As New Dictionary(Of Object, DexButtonType)

        Public Shared Sub SetButtonType(button As Object, type As DexButtonType)
            Types(button) = type
        End Sub

        Public Shared Function GetButtonType(button As Object) As DexButtonType
            Dim t As DexButtonType
            If Types.TryGetValue(button, t) Then Return t
            Return DexButtonType.Normal
        End Function
    End Class

    ''' <summary>Links a label to the field it names (remembered per label).</summary>
    Partial Public Class DexLabelProvider
        Inherits Component
        Private Shared ReadOnly Links As New Dictionary(Of Object, Object)

        Public Shared Sub SetLinkField(label As Object, field As Object)
            Links(label) = field
        End Sub

        Public Shared Function GetLinkField(label As Object) As Object
            Dim f As Object = Nothing
            Links.TryGetValue(label, f)
            Return f
        End Function
    End Class

    ''' <summary>Whether a control takes the host's colours (remembered per control).</summary>
    Partial Public Class DexDefaultColorsProvider
        Inherits Component
        Private Shared ReadOnly Settings As New Dictionary(Of Object, Boolean)

        Public Shared Sub SetAutoSetDexColors(control As Object, value As Boolean)
            Settings(control) = value
        End Sub

        Public Shared Function GetAutoSetDexColors(control As Object) As Boolean
            Dim v As Boolean = True
            Settings.TryGetValue(control, v)
            Return v
        End Function
    End Class

    ''' <summary>One line of a recorded macro played back to a form.</summary>
    Partial Public Class MacroPlaybackEventArgs
        Inherits EventArgs
        Public Sub New(macroText As String)
            Me.MacroText = macroText
        End Sub
        Public ReadOnly Property MacroText As String
        Public Property Handled As Boolean
    End Class

    ''' <summary>The base of the add-in's own forms: a Windows Forms form with the host's look providers.</summary>
    Partial Public Class DexUIForm
        Inherits Form

        Public Property ControlArea As Boolean
        Public Property StatusArea As Boolean
        Public Property AutoSetDexColors As Boolean = True
        Public ReadOnly Property DexButtonProvider As New DexButtonProvider
        Public ReadOnly Property DexLabelProvider As New DexLabelProvider
        Public ReadOnly Property DexDefaultColorsProvider As New DexDefaultColorsProvider

        ''' <summary>The macro lines the form recorded ("control: action"), oldest first.</summary>
        Public ReadOnly Property RecordedMacroItems As New List(Of String)

        ''' <summary>Records one macro line for the form.</summary>
        Protected Sub RecordMacroItem(control As String, action As String)
            RecordedMacroItems.Add(control & ": " & action)
        End Sub

        ''' <summary>Plays one recorded macro line to the form; a form that handles it sets Handled.</summary>
        Public Overridable Sub PlayMacroItem(e As MacroPlaybackEventArgs)
        End Sub
    End Class
End Namespace
