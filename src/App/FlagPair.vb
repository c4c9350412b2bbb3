' Pairs two FlagValue objects and checks their flags on construction. The first must be False and
' the second True; otherwise an ArgumentException with texts from StringTable is thrown.
Namespace App

    Friend Class FlagPair
        Private ReadOnly _first As FlagValue
        Private ReadOnly _second As FlagValue

        Friend Sub New(ByVal first As FlagValue, ByVal second As FlagValue)
            ' A Nothing argument fails here with a NullReferenceException before either check.
            If first.Flag Then
                Throw New ArgumentException(StringTable.ReadString(4401260), StringTable.ReadString(4401303))
            End If
            If Not second.Flag Then
                Throw New ArgumentException(StringTable.ReadString(4401334), StringTable.ReadString(4401379))
            End If
            Me._first = first
            Me._second = second
        End Sub

        Friend ReadOnly Property First As FlagValue
            Get
                Return _first
            End Get
        End Property

        Friend ReadOnly Property Second As FlagValue
            Get
                Return _second
            End Get
        End Property
    End Class

End Namespace
