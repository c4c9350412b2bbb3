' Exposes the project settings through a module whose name callers can omit, and defines two
' event-argument types: one carries a single integer row ID and the other carries nothing.
Namespace A

    ''' <summary>
    ''' HideModuleName lets callers reach Settings without naming the module, and
    ''' DebuggerNonUserCode makes the debugger step over it.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName(), Global.System.Diagnostics.DebuggerNonUserCode()>
    Friend Module CO_advTitaniumGP_My_MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeyword("My.Settings")>
        Friend ReadOnly Property Settings() As My.MySettings
            Get
                Return My.MySettings.Default
            End Get
        End Property

    End Module

    Public Class CO_advTitaniumGP_NoteSelectedEventArgs
        Inherits EventArgs

#Region "Declarations"



#End Region 'Declaration Region

#Region "Properties"
        ''' <summary>
        ''' Backing field for CO_RowID; it stays 0 when the parameterless constructor is used and
        ''' nothing sets the property.
        ''' </summary>
        Private CO__RowID As Integer
        Public Property CO_RowID() As Integer
            Get
                Return CO__RowID
            End Get
            Set(value As Integer)
                CO__RowID = value
            End Set
        End Property
#End Region 'Properties Region

#Region "New(s) & Dispose"
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Assigns through the property, so the value ends up in CO__RowID.
        ''' </summary>
        Sub New(CoRowID As Integer)
            Me.CO_RowID = CoRowID
        End Sub

#End Region 'New(s) & Dispose Region

#Region "Functions"

#End Region 'Function Region

#Region "Methods"

#End Region 'Methods Region


    End Class

    ''' <summary>
    ''' Holds no data, so a handler learns only that the event was raised.
    ''' </summary>
    Public Class CO_advTitaniumGP_NewNoteEventArgs
        Inherits EventArgs

#Region "Declarations"


#End Region 'Declaration Region

#Region "Properties"

#End Region 'Properties Region

#Region "New(s) & Dispose"
        Public Sub New()
            MyBase.New()
        End Sub


#End Region 'New(s) & Dispose Region

#Region "Functions"

#End Region 'Function Region

#Region "Methods"


#End Region 'Methods Region


    End Class

End Namespace
