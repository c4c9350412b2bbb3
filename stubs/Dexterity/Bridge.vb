' Stand-in for the ERP host's .NET API (namespace Microsoft.Dexterity.Bridge): a plain replacement, written from
' the add-in's calls, that lets the add-in run outside the host. Forms, windows and fields keep their state in memory;
' the host start program (stubs/Host) drives them.
Imports System.Xml

Namespace Microsoft.Dexterity.Bridge

    ''' <summary>What the host calls on each add-in class it loads.</summary>
    Public Interface IDexterityAddIn
        Sub Initialize()
    End Interface

    <Flags>
    Public Enum DexPlatforms
        DesktopClient = 1
        WebClient = 2
    End Enum

    <AttributeUsage(AttributeTargets.Class, AllowMultiple:=False)>
    Partial Public NotInheritable Class SupportedDexPlatformsAttribute
        Inherits Attribute
        Public Sub New(platforms As DexPlatforms)
            Me.Platforms = platforms
        End Sub
        Public ReadOnly Property Platforms As DexPlatforms
    End Class

    Public Enum TableError
        NoError = 0
        NoErrors = 0
        NotFound = 1
        RecordNotFound = 1
        Duplicate = 2
        Locked = 3
        Changed = 4
        EndOfTable = 5
        Other = 99
    End Enum

    Public Enum DialogResponse
        None = 0
        Ok = 1
        Cancel = 2
        Yes = 6
        No = 7
        Button1 = 6
        Button2 = 7
        Button3 = 2
    End Enum

    ''' <summary>The host's settings file, HostSettings.xml beside the running program.</summary>
    Partial Public NotInheritable Class HostSettings
        Private Sub New()
        End Sub

        ''' <summary>The text of the setting, or "" when the file or the key is missing.</summary>
        Public Shared Function Value(name As String) As String
            Dim path As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HostSettings.xml")
            If Not IO.File.Exists(path) Then Return ""
            Dim doc As New XmlDocument()
            doc.Load(path)
            If doc.DocumentElement Is Nothing Then Return ""
            For Each node As XmlNode In doc.DocumentElement.ChildNodes
                If node.NodeType = XmlNodeType.Element AndAlso String.Equals(node.LocalName, name, StringComparison.OrdinalIgnoreCase) Then
                    Return node.InnerText.Trim()
                End If
            Next
            Return ""
        End Function
    End Class

    ''' <summary>A menu item that an add-in added to a host form.</summary>
    Partial Public Class HostMenuItem
        Public Property Caption As String
        Public Property FormName As String
        Public Property Handler As EventHandler
        Public Property Form As DictionaryForm

        Public Sub Run()
            If Handler IsNot Nothing Then Handler.Invoke(Form, EventArgs.Empty)
        End Sub

        Public Overrides Function ToString() As String
            Return FormName & ": " & Caption
        End Function
    End Class

    ''' <summary>What the add-ins registered with the host: menu items and the host forms created.</summary>
    Partial Public NotInheritable Class HostRegistry
        Private Sub New()
        End Sub

        Public Shared ReadOnly MenuItems As New List(Of HostMenuItem)
        Public Shared ReadOnly Forms As New List(Of DictionaryForm)

        ''' <summary>The warnings the add-ins asked the host to show (newest last).</summary>
        Public Shared ReadOnly Warnings As New List(Of String)

        ''' <summary>True when the form, one of its windows or one of their fields has an event handler.</summary>
        Public Shared Function IsHooked(f As DictionaryForm) As Boolean
            If f Is Nothing Then Return False
            If f.HasHandlers() Then Return True
            For Each w As Window In f.Windows
                If w.HasHandlers() Then Return True
                For Each fld As Field In w.Fields
                    If fld.HasHandlers() Then Return True
                Next
            Next
            Return False
        End Function
    End Class

    ''' <summary>A list of dictionary resources that can also be read by name.</summary>
    Partial Public Class NamedCollection(Of T As DictionaryElement)
        Inherits List(Of T)

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Return Me.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Function Contains(name As String) As Boolean
            Return Item(name) IsNot Nothing
        End Function
    End Class

    ''' <summary>Base of every dictionary resource: forms, windows, fields, tables.</summary>
    Partial Public MustInherit Class DictionaryElement
        Public Property Name As String
        Public Property Parent As DictionaryElement

        Public ReadOnly Property FullName As String
            Get
                If Parent Is Nothing Then Return Name
                Return Parent.FullName & "." & Name
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Name
        End Function

        Friend Shared Function Raised(handler As [Delegate]) As Boolean
            Return handler IsNot Nothing AndAlso handler.GetInvocationList().Length > 0
        End Function
    End Class

    Partial Public Class DexterityException
        Inherits Exception
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    ''' <summary>A host form: holds windows, opens and closes, carries menu items.</summary>
    Partial Public Class DictionaryForm
        Inherits DictionaryElement

        Private ReadOnly _windows As New NamedCollection(Of Window)
        Private _isOpen As Boolean

        Public Event OpenBeforeOriginal As CancelEventHandler
        Public Event OpenAfterOriginal As EventHandler
        Public Event CloseBeforeOriginal As CancelEventHandler
        Public Event CloseAfterOriginal As EventHandler

        Protected Sub New(name As String)
            Me.Name = name
            HostRegistry.Forms.Add(Me)
        End Sub

        Public ReadOnly Property Windows As NamedCollection(Of Window)
            Get
                Return _windows
            End Get
        End Property

        Friend Sub RegisterWindow(w As Window)
            _windows.Add(w)
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return _isOpen
            End Get
        End Property

        Public Property IsChanged As Boolean

        ''' <summary>An open form is visible.</summary>
        Public ReadOnly Property Visible As Boolean
            Get
                Return _isOpen
            End Get
        End Property

        ''' <summary>Opens the form and its main (first) window.</summary>
        Public Overridable Sub Open()
            If _isOpen Then Return
            Dim e As New CancelEventArgs()
            RaiseEvent OpenBeforeOriginal(Me, e)
            If e.Cancel Then Return
            _isOpen = True
            If _windows.Count > 0 Then _windows(0).Open()
            RaiseEvent OpenAfterOriginal(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Closes the form and every open window of it.</summary>
        Public Overridable Sub Close()
            If Not _isOpen Then Return
            Dim e As New CancelEventArgs()
            RaiseEvent CloseBeforeOriginal(Me, e)
            If e.Cancel Then Return
            For Each w As Window In _windows
                If w.IsOpen Then w.Close()
            Next
            _isOpen = False
            IsChanged = False
            RaiseEvent CloseAfterOriginal(Me, EventArgs.Empty)
        End Sub

        Public Sub AddMenuHandler(handler As EventHandler, caption As String, Optional accelerator As String = "")
            HostRegistry.MenuItems.Add(New HostMenuItem With {.Caption = caption, .FormName = Name, .Handler = handler, .Form = Me})
        End Sub

        Friend Overridable Function HasHandlers() As Boolean
            Return Raised(OpenBeforeOriginalEvent) OrElse Raised(OpenAfterOriginalEvent) OrElse
                   Raised(CloseBeforeOriginalEvent) OrElse Raised(CloseAfterOriginalEvent)
        End Function
    End Class

    Partial Public Class FormProxy
        Inherits DictionaryForm
        Public Sub New(name As String)
            MyBase.New(name)
        End Sub
    End Class

    Public Delegate Sub BeforeModalDialogEventHandler(sender As Object, e As BeforeModalDialogEventArgs)
    Public Delegate Sub AfterModalDialogEventHandler(sender As Object, e As AfterModalDialogEventArgs)

    Partial Public Class BeforeModalDialogEventArgs
        Inherits CancelEventArgs
        Public Property Message As String
        Public Property Response As DialogResponse
        Public Property Button1Text As String
        Public Property Button2Text As String
        Public Property Button3Text As String
    End Class

    Partial Public Class AfterModalDialogEventArgs
        Inherits EventArgs
        Public Property Message As String
        Public Property Response As DialogResponse
        Public Property Button1Text As String
        Public Property Button2Text As String
        Public Property Button3Text As String
    End Class

    ''' <summary>A window of a host form: holds fields, opens and closes, shows modal dialogs.</summary>
    Partial Public Class Window
        Inherits DictionaryElement

        Private ReadOnly _fields As New NamedCollection(Of Field)
        Private _isOpen As Boolean

        Public Event OpenBeforeOriginal As CancelEventHandler
        Public Event OpenAfterOriginal As EventHandler
        Public Event CloseBeforeOriginal As CancelEventHandler
        Public Event CloseAfterOriginal As EventHandler
        Public Event ActivateBeforeOriginal As CancelEventHandler
        Public Event ActivateAfterOriginal As EventHandler
        Public Event PrintBeforeOriginal As CancelEventHandler
        Public Event PrintAfterOriginal As EventHandler
        Public Event BeforeModalDialog As BeforeModalDialogEventHandler
        Public Event AfterModalDialog As AfterModalDialogEventHandler

        Public Sub New(form As DictionaryForm, name As String)
            Me.Name = name
            Parent = form
            If form IsNot Nothing Then form.RegisterWindow(Me)
        End Sub

        Public ReadOnly Property Form As DictionaryForm
            Get
                Return TryCast(Parent, DictionaryForm)
            End Get
        End Property

        Public ReadOnly Property Fields As NamedCollection(Of Field)
            Get
                Return _fields
            End Get
        End Property

        Friend Sub RegisterField(f As Field)
            _fields.Add(f)
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return _isOpen
            End Get
        End Property

        Public Property IsChanged As Boolean

        ''' <summary>The window's caption (its name unless set).</summary>
        Public Property Title As String
            Get
                Return If(_title, Name)
            End Get
            Set(value As String)
                _title = value
            End Set
        End Property
        Private _title As String

        ''' <summary>The window's path: "form / window / title".</summary>
        Public ReadOnly Property WindowName As String
            Get
                Return If(Form Is Nothing, "", Form.Name) & " / " & Name & " / " & Title
            End Get
        End Property

        ''' <summary>The window's controls: its fields, in the order they were added.</summary>
        Public ReadOnly Property Controls As NamedCollection(Of Field)
            Get
                Return _fields
            End Get
        End Property

        ''' <summary>The fields in focus order (the order they were added).</summary>
        Public ReadOnly Property VisibleFocusOrder As NamedCollection(Of Field)
            Get
                Return _fields
            End Get
        End Property

        ''' <summary>The windows shown inside this one (the stand-in has none).</summary>
        Public ReadOnly Property Windows As New NamedCollection(Of Window)

        ''' <summary>An open window is visible.</summary>
        Public ReadOnly Property Visible As Boolean
            Get
                Return _isOpen
            End Get
        End Property

        Public Overridable Sub Open()
            If _isOpen Then Return
            Dim e As New CancelEventArgs()
            RaiseEvent OpenBeforeOriginal(Me, e)
            If e.Cancel Then Return
            _isOpen = True
            RaiseEvent OpenAfterOriginal(Me, EventArgs.Empty)
            Activate()
        End Sub

        Public Overridable Sub Close()
            If Not _isOpen Then Return
            Dim e As New CancelEventArgs()
            RaiseEvent CloseBeforeOriginal(Me, e)
            If e.Cancel Then Return
            _isOpen = False
            IsChanged = False
            RaiseEvent CloseAfterOriginal(Me, EventArgs.Empty)
        End Sub

        Public Sub Activate()
            Dim e As New CancelEventArgs()
            RaiseEvent ActivateBeforeOriginal(Me, e)
            If e.Cancel Then Return
            RaiseEvent ActivateAfterOriginal(Me, EventArgs.Empty)
        End Sub

        Public Sub Print()
            Dim e As New CancelEventArgs()
            RaiseEvent PrintBeforeOriginal(Me, e)
            If e.Cancel Then Return
            RaiseEvent PrintAfterOriginal(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Shows a host prompt on this window: the handlers see the message before, then the answer.</summary>
        Public Function RunModalDialog(message As String, response As DialogResponse) As DialogResponse
            Dim b As New BeforeModalDialogEventArgs With {.Message = message, .Response = response}
            RaiseEvent BeforeModalDialog(Me, b)
            Dim a As New AfterModalDialogEventArgs With {.Message = b.Message, .Response = b.Response}
            RaiseEvent AfterModalDialog(Me, a)
            Return a.Response
        End Function

        Friend Sub FieldChanged()
            IsChanged = True
            If Form IsNot Nothing Then Form.IsChanged = True
        End Sub

        Friend Overridable Function HasHandlers() As Boolean
            Return Raised(OpenBeforeOriginalEvent) OrElse Raised(OpenAfterOriginalEvent) OrElse
                   Raised(CloseBeforeOriginalEvent) OrElse Raised(CloseAfterOriginalEvent) OrElse
                   Raised(ActivateBeforeOriginalEvent) OrElse Raised(ActivateAfterOriginalEvent) OrElse
                   Raised(PrintBeforeOriginalEvent) OrElse Raised(PrintAfterOriginalEvent) OrElse
                   Raised(BeforeModalDialogEvent) OrElse Raised(AfterModalDialogEvent)
        End Function
    End Class

    Partial Public Class WindowProxy
        Inherits Window
        Public Sub New(form As DictionaryForm, name As String)
            MyBase.New(form, name)
        End Sub
    End Class

    ''' <summary>A scrolling window (a grid of lines) inside a host window.</summary>
    Partial Public Class ScrollingWindow
        Inherits WindowProxy

        Public Event LineFillBeforeOriginal As CancelEventHandler
        Public Event LineFillAfterOriginal As EventHandler
        Public Event LineEnterBeforeOriginal As CancelEventHandler
        Public Event LineEnterAfterOriginal As EventHandler
        Public Event LineChangeBeforeOriginal As CancelEventHandler
        Public Event LineChangeAfterOriginal As EventHandler
        Public Event LineLeaveBeforeOriginal As CancelEventHandler
        Public Event LineLeaveAfterOriginal As EventHandler

        Public Sub New(form As DictionaryForm, name As String)
            MyBase.New(form, name)
        End Sub

        ''' <summary>The host fills one line of the scrolling window.</summary>
        Public Sub FillLine()
            Dim e As New CancelEventArgs()
            RaiseEvent LineFillBeforeOriginal(Me, e)
            If Not e.Cancel Then RaiseEvent LineFillAfterOriginal(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The user moves into a line.</summary>
        Public Sub EnterLine()
            Dim e As New CancelEventArgs()
            RaiseEvent LineEnterBeforeOriginal(Me, e)
            If Not e.Cancel Then RaiseEvent LineEnterAfterOriginal(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The user leaves a line (its change script runs first when the line changed).</summary>
        Public Sub LeaveLine()
            Dim e As New CancelEventArgs()
            If IsChanged Then
                RaiseEvent LineChangeBeforeOriginal(Me, e)
                If e.Cancel Then Return
                RaiseEvent LineChangeAfterOriginal(Me, EventArgs.Empty)
                IsChanged = False
            End If
            e = New CancelEventArgs()
            RaiseEvent LineLeaveBeforeOriginal(Me, e)
            If Not e.Cancel Then RaiseEvent LineLeaveAfterOriginal(Me, EventArgs.Empty)
        End Sub

        Friend Overrides Function HasHandlers() As Boolean
            Return MyBase.HasHandlers() OrElse
                   Raised(LineFillBeforeOriginalEvent) OrElse Raised(LineFillAfterOriginalEvent) OrElse
                   Raised(LineEnterBeforeOriginalEvent) OrElse Raised(LineEnterAfterOriginalEvent) OrElse
                   Raised(LineChangeBeforeOriginalEvent) OrElse Raised(LineChangeAfterOriginalEvent) OrElse
                   Raised(LineLeaveBeforeOriginalEvent) OrElse Raised(LineLeaveAfterOriginalEvent)
        End Function
    End Class

    ''' <summary>A field of a host window (or a global): keeps a value and raises its events.</summary>
    Partial Public MustInherit Class Field
        Inherits DictionaryElement

        Public Event Change As EventHandler
        Public Event ValidateBeforeOriginal As CancelEventHandler
        Public Event ValidateAfterOriginal As EventHandler
        Public Event EnterBeforeOriginal As CancelEventHandler
        Public Event EnterAfterOriginal As EventHandler
        Public Event LeaveBeforeOriginal As CancelEventHandler
        Public Event LeaveAfterOriginal As EventHandler
        Public Event ClickBeforeOriginal As CancelEventHandler
        Public Event ClickAfterOriginal As EventHandler

        Protected Sub New(owner As DictionaryElement, name As String)
            Me.Name = name
            Parent = owner
            If TypeOf owner Is Window Then DirectCast(owner, Window).RegisterField(Me)
            If TypeOf owner Is Table Then DirectCast(owner, Table).RegisterField(Me)
        End Sub

        Public MustOverride ReadOnly Property IsEmpty As Boolean

        ''' <summary>The value as an object, converted to the field's type when set.</summary>
        Public Property Value As Object
            Get
                Return GetObjectValue()
            End Get
            Set(v As Object)
                SetObjectValue(v)
            End Set
        End Property

        Protected MustOverride Function GetObjectValue() As Object
        Protected MustOverride Sub SetObjectValue(v As Object)

        ''' <summary>The type of the value the field holds.</summary>
        Public MustOverride ReadOnly Property ValueType As Type

        Public ReadOnly Property IsEnabled As Boolean = True
        Public ReadOnly Property IsLocked As Boolean
        Public ReadOnly Property IsVisible As Boolean = True
        Public ReadOnly Property IsFocused As Boolean

        Public Sub Enable()
            _IsEnabled = True
        End Sub
        Public Sub Disable()
            _IsEnabled = False
        End Sub
        Public Sub Lock()
            _IsLocked = True
        End Sub
        Public Sub Unlock()
            _IsLocked = False
        End Sub
        Public Sub Show()
            _IsVisible = True
        End Sub
        Public Sub Hide()
            _IsVisible = False
        End Sub

        ''' <summary>Moves the focus to this field: the previous field's leave and this field's enter events run.</summary>
        Public Sub Focus()
            Dim w As Window = TryCast(Parent, Window)
            If w IsNot Nothing Then
                For Each f As Field In w.Fields
                    If f IsNot Me AndAlso f.IsFocused Then f.RunLeave()
                Next
            End If
            Dim e As New CancelEventArgs()
            RaiseEvent EnterBeforeOriginal(Me, e)
            If e.Cancel Then Return
            _IsFocused = True
            RaiseEvent EnterAfterOriginal(Me, EventArgs.Empty)
        End Sub

        Friend Sub RunLeave()
            Dim e As New CancelEventArgs()
            RaiseEvent LeaveBeforeOriginal(Me, e)
            If e.Cancel Then Return
            _IsFocused = False
            RaiseEvent LeaveAfterOriginal(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Runs the field's validation (for a button: its click).</summary>
        Public Overridable Sub RunValidate()
            Dim e As New CancelEventArgs()
            RaiseEvent ValidateBeforeOriginal(Me, e)
            If e.Cancel Then Return
            RaiseEvent ValidateAfterOriginal(Me, EventArgs.Empty)
        End Sub

        Protected Sub RunClick()
            Dim e As New CancelEventArgs()
            RaiseEvent ClickBeforeOriginal(Me, e)
            If e.Cancel Then Return
            RaiseEvent ClickAfterOriginal(Me, EventArgs.Empty)
        End Sub

        Protected Sub OnChange()
            Dim w As Window = TryCast(Parent, Window)
            If w IsNot Nothing Then w.FieldChanged()
            RaiseEvent Change(Me, EventArgs.Empty)
        End Sub

        Public Overridable Sub Clear()
            SetObjectValue(Nothing)
        End Sub

        Public Sub Fill()
        End Sub

        Friend Function HasHandlers() As Boolean
            Return Raised(ChangeEvent) OrElse Raised(ValidateBeforeOriginalEvent) OrElse Raised(ValidateAfterOriginalEvent) OrElse
                   Raised(EnterBeforeOriginalEvent) OrElse Raised(EnterAfterOriginalEvent) OrElse
                   Raised(LeaveBeforeOriginalEvent) OrElse Raised(LeaveAfterOriginalEvent) OrElse
                   Raised(ClickBeforeOriginalEvent) OrElse Raised(ClickAfterOriginalEvent)
        End Function
    End Class

    ''' <summary>A field with a value of type T.</summary>
    Partial Public Class FieldWithEvents(Of T)
        Inherits Field

        Private _value As T = EmptyValue()

        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub

        Public Overrides ReadOnly Property IsEmpty As Boolean
            Get
                Return Object.Equals(_value, EmptyValue())
            End Get
        End Property

        Public Shadows Property Value As T
            Get
                Return _value
            End Get
            Set(v As T)
                If v Is Nothing AndAlso GetType(T) Is GetType(String) Then v = EmptyValue()
                _value = v
                OnChange()
            End Set
        End Property

        Public Overrides ReadOnly Property ValueType As Type
            Get
                Return GetType(T)
            End Get
        End Property

        Protected Overrides Function GetObjectValue() As Object
            Return _value
        End Function

        Protected Overrides Sub SetObjectValue(v As Object)
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                Value = EmptyValue()
            Else
                Value = CType(Microsoft.VisualBasic.CompilerServices.Conversions.ChangeType(v, GetType(T)), T)
            End If
        End Sub

        Private Shared Function EmptyValue() As T
            If GetType(T) Is GetType(String) Then Return CType(CObj(""), T)
            If GetType(CompositeData).IsAssignableFrom(GetType(T)) Then Return CType(Activator.CreateInstance(GetType(T)), T)
            Return Nothing
        End Function

        Public Overrides Function ToString() As String
            Return If(_value Is Nothing, "", _value.ToString())
        End Function

        ''' <summary>A field used where its value is wanted gives its value.</summary>
        Public Shared Widening Operator CType(field As FieldWithEvents(Of T)) As T
            Return If(field Is Nothing, Nothing, field.Value)
        End Operator
    End Class

    ''' <summary>A field of a window that the add-in reads and writes.</summary>
    Partial Public Class FieldReadWrite(Of T)
        Inherits FieldWithEvents(Of T)

        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
    End Class

    ''' <summary>A composite field: its value is a CompositeData; a segment reads as a field of its own.</summary>
    Partial Public Class CompositeField(Of TData As {CompositeData, New})
        Inherits FieldReadWrite(Of TData)

        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub

        ''' <summary>The segment at the index, as a field holding its text.</summary>
        Default Public ReadOnly Property Item(index As Integer) As FieldReadWrite(Of String)
            Get
                Dim f As New FieldReadWrite(Of String)(Me, Name & "(" & index & ")")
                f.Value = If(Value Is Nothing, "", Value(index))
                Return f
            End Get
        End Property
    End Class

    ''' <summary>The value of a composite field (such as an account number): its segments.</summary>
    Partial Public Class CompositeData
        Private ReadOnly _segments As New List(Of String)

        Public Sub New()
        End Sub

        ''' <summary>Sets the segments from the text of an account, split at "-".</summary>
        Public Sub SetSegments(text As String)
            _segments.Clear()
            If text <> "" Then _segments.AddRange(text.Split("-"c))
        End Sub

        Public ReadOnly Property Length As Integer
            Get
                Return _segments.Count
            End Get
        End Property

        Default Public Property Item(index As Integer) As String
            Get
                Return If(index < _segments.Count, _segments(index), "")
            End Get
            Set(value As String)
                While _segments.Count <= index
                    _segments.Add("")
                End While
                _segments(index) = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return String.Join("-", _segments)
        End Function

        Public Shared Widening Operator CType(data As CompositeData) As String
            Return If(data Is Nothing, "", data.ToString())
        End Operator

        Public Overrides Function Equals(obj As Object) As Boolean
            Return obj IsNot Nothing AndAlso obj.GetType() Is Me.GetType() AndAlso obj.ToString() = ToString()
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return ToString().GetHashCode()
        End Function
    End Class

    ''' <summary>A push button (or another clicked control) of a host window.</summary>
    Partial Public Class ButtonField
        Inherits FieldReadWrite(Of Short)

        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub

        ''' <summary>Clicks the button: ClickBeforeOriginal, then ClickAfterOriginal.</summary>
        Public Overrides Sub RunValidate()
            RunClick()
        End Sub
    End Class

    ''' <summary>A host procedure or function; the handlers see its parameters before and after it runs.</summary>
    Partial Public Class DictionaryScript
        Inherits DictionaryElement

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        ''' <summary>The host's own work for the call; the stand-in has none and returns the empty result.</summary>
        Protected Overridable Function Run(e As ScriptEventArgs) As Object
            Return Nothing
        End Function
    End Class

    ''' <summary>A host command (a menu or toolbar action of the host).</summary>
    Partial Public Class DictionaryCommand
        Inherits DictionaryElement

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        ''' <summary>Runs the command.</summary>
        Public Sub Run()
            Execute()
        End Sub

        ''' <summary>The host's work for the command; the stand-in has none unless a command says otherwise.</summary>
        Protected Overridable Sub Execute()
        End Sub
    End Class

    ''' <summary>The parameters of a procedure or function call.</summary>
    Partial Public Class ScriptEventArgs
        Inherits CancelEventArgs
        Public Property inParam1 As Object
        Public Property inParam2 As Object
        Public Property inParam3 As Object
        Public Property inParam4 As Object
        Public Property inParam5 As Object
        Public Property inParam6 As Object
        Public Property inParam7 As Object
        Public Property inParam8 As Object
        Public Property inOutParam1 As Object
        Public Property outParam1 As Object
        Public Property result As Object

        Public Sub SetParams(args() As Object)
            Dim props = {"inParam1", "inParam2", "inParam3", "inParam4", "inParam5", "inParam6", "inParam7", "inParam8"}
            For i As Integer = 0 To Math.Min(args.Length, props.Length) - 1
                Me.GetType().GetProperty(props(i)).SetValue(Me, args(i))
            Next
        End Sub
    End Class

    ''' <summary>A global of the host (user, company, date ...): its first value comes from the host's settings file.</summary>
    Partial Public Class HostGlobal(Of T)
        Inherits FieldReadWrite(Of T)

        Public Sub New(name As String, settingKey As String)
            MyBase.New(Nothing, name)
            Dim text As String = HostSettings.Value(settingKey)
            If text = "" AndAlso settingKey <> name Then text = HostSettings.Value(name)
            If text <> "" Then
                Value = CType(Microsoft.VisualBasic.CompilerServices.Conversions.ChangeType(text, GetType(T)), T)
            ElseIf GetType(T) Is GetType(DateTime) AndAlso (name = "UserDate" OrElse name = "LoginDate") Then
                Value = CType(CObj(DateTime.Today), T)
            End If
        End Sub
    End Class

    ''' <summary>The value of an array global: its elements; where one value is wanted it gives the first.</summary>
    Partial Public Class HostArray(Of T)
        Private ReadOnly _items As New List(Of T)

        Public Sub New()
        End Sub

        Public Sub New(items As IEnumerable(Of T))
            _items.AddRange(items)
        End Sub

        Default Public Property Item(index As Integer) As T
            Get
                Return If(index < _items.Count, _items(index), Nothing)
            End Get
            Set(value As T)
                While _items.Count <= index
                    _items.Add(Nothing)
                End While
                _items(index) = value
            End Set
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return If(Item(0) Is Nothing, "", Item(0).ToString())
        End Function

        Public Shared Widening Operator CType(a As HostArray(Of T)) As T
            Return If(a Is Nothing, Nothing, a(0))
        End Operator
    End Class

    ''' <summary>An array global of the host: the setting holds its elements separated by commas.</summary>
    Partial Public Class HostArrayGlobal(Of T)
        Inherits FieldReadWrite(Of HostArray(Of T))

        Public Sub New(name As String, settingKey As String)
            MyBase.New(Nothing, name)
            Dim items As New List(Of T)
            For Each part As String In HostSettings.Value(settingKey).Split(","c)
                If part.Trim() <> "" Then items.Add(CType(Microsoft.VisualBasic.CompilerServices.Conversions.ChangeType(part.Trim(), GetType(T)), T))
            Next
            Value = New HostArray(Of T)(items)
        End Sub

        ''' <summary>One element, as a field holding it.</summary>
        Default Public ReadOnly Property Item(index As Integer) As FieldReadWrite(Of T)
            Get
                Dim f As New FieldReadWrite(Of T)(Me, Name & "(" & index & ")")
                f.Value = Value(index)
                Return f
            End Get
        End Property
    End Class

    ''' <summary>A host table: a stand-in that keeps its rows in memory. The fields are the record buffer;
    ''' Get and Change find the first row that matches every field of the buffer that is not empty.</summary>
    Partial Public Class Table
        Inherits DictionaryElement

        Private ReadOnly _fields As New NamedCollection(Of Field)
        Private Shared ReadOnly AllRows As New Dictionary(Of String, List(Of Object()))
        Private ReadOnly _rows As List(Of Object())
        Private _current As Integer = -1

        ''' <summary>Every buffer of a table (the dictionary's and each form's) reads and writes the same rows.</summary>
        Public Sub New(name As String)
            Me.Name = name
            SyncLock AllRows
                If Not AllRows.TryGetValue(name, _rows) Then
                    _rows = New List(Of Object())
                    AllRows(name) = _rows
                End If
            End SyncLock
        End Sub

        Public Property Key As Integer = 1

        Public ReadOnly Property Fields As NamedCollection(Of Field)
            Get
                Return _fields
            End Get
        End Property

        Friend Sub RegisterField(f As Field)
            _fields.Add(f)
        End Sub

        Private Function Find(start As Integer) As Integer
            For i As Integer = start To _rows.Count - 1
                Dim ok As Boolean = True
                For j As Integer = 0 To _fields.Count - 1
                    If Not _fields(j).IsEmpty AndAlso Not Object.Equals(_fields(j).Value, _rows(i)(j)) Then ok = False : Exit For
                Next
                If ok Then Return i
            Next
            Return -1
        End Function

        Private Sub Load(i As Integer)
            _current = i
            For j As Integer = 0 To _fields.Count - 1
                _fields(j).Value = _rows(i)(j)
            Next
        End Sub

        Public Function [Get]() As TableError
            Dim i As Integer = Find(0)
            If i < 0 Then _current = -1 : Return TableError.NotFound
            Load(i)
            Return TableError.NoError
        End Function

        Public Function Change() As TableError
            Return [Get]()
        End Function

        Public Function GetFirst() As TableError
            If _rows.Count = 0 Then _current = -1 : Return TableError.EndOfTable
            Load(0)
            Return TableError.NoError
        End Function

        Public Function GetNext() As TableError
            If _current + 1 >= _rows.Count Then Return TableError.EndOfTable
            Load(_current + 1)
            Return TableError.NoError
        End Function

        Public Function ChangeFirst() As TableError
            Return GetFirst()
        End Function

        Public Function ChangeNext() As TableError
            Return GetNext()
        End Function

        Public Function Save() As TableError
            Dim row(_fields.Count - 1) As Object
            For j As Integer = 0 To _fields.Count - 1
                row(j) = _fields(j).Value
            Next
            If _current >= 0 Then _rows(_current) = row Else _rows.Add(row)
            _current = -1
            Return TableError.NoError
        End Function

        Public Function Remove() As TableError
            If _current < 0 Then Return TableError.NotFound
            _rows.RemoveAt(_current)
            _current = -1
            Return TableError.NoError
        End Function

        Public Function Release() As TableError
            _current = -1
            Return TableError.NoError
        End Function

        Public Sub Clear()
            For Each f As Field In _fields
                f.Clear()
            Next
        End Sub

        Public Function Close() As TableError
            Clear()
            _current = -1
            Return TableError.NoError
        End Function
    End Class
End Namespace
