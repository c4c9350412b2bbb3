' Carries one Boolean fixed at construction and exposed read-only through Flag, for subclasses to
' build on.
Namespace App

    Friend Class FlagValue
        Inherits ValueBase
        Private ReadOnly _flag As Boolean

        Friend Sub New(flag As Boolean)
            Me._flag = flag
        End Sub

        Friend ReadOnly Property Flag As Boolean
            Get
                Return _flag
            End Get
        End Property

    End Class

End Namespace
