' Holds one diagnostic entry: a message with start and end times, fixed by the constructor, plus a
' title and a key/value table of extras. The extras table is created only on the first read of
' Extras, so HasExtras can report false without allocating it.
Option Strict On
Option Explicit On

Imports System.Collections
Imports TGPResources.TitaniumResources

Namespace App
Friend Class DiagnosticRecord

  ''' <summary>
  ''' Title reads this field, but nothing here assigns it, so it stays Nothing unless other Friend
  ''' code sets it.
  ''' </summary>
  Friend TitleValue As String
  Friend MessageValue As String
  Friend StartedAtValue As DateTime
  Friend EndedAtValue As DateTime
  Friend ExtrasTable As Hashtable

  Friend Sub New(ByVal message As String, _
    ByVal startTime As DateTime, ByVal endTime As DateTime)
    Me.MessageValue = message
    Me.StartedAtValue = startTime
    Me.EndedAtValue = endTime
  End Sub

  Public ReadOnly Property Title As String
    Get
      Return Me.TitleValue
    End Get
  End Property

  Public ReadOnly Property StartedAt As DateTime
    Get
      Return Me.StartedAtValue
    End Get
  End Property

  Public ReadOnly Property EndedAt As DateTime
    Get
      Return Me.EndedAtValue
    End Get
  End Property

  Public ReadOnly Property Message() As String
    Get
      Return Me.MessageValue
    End Get
  End Property

  Public ReadOnly Property Extras() As IDictionary
    Get
      If Me.ExtrasTable Is Nothing Then
        Me.ExtrasTable = New Hashtable()
      End If
      Return Me.ExtrasTable
    End Get
  End Property

  Friend ReadOnly Property HasExtras() As Boolean
    Get
      If Me.ExtrasTable IsNot Nothing Then
        Return (Me.ExtrasTable.Count > 0)
      End If
      Return False
    End Get
  End Property

End Class

End Namespace
