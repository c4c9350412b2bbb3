' Forwards a paste request to a journal import handler, and provides shared query helpers that
' read one scalar value through an add-in's connection. Each query helper first asks
' DictionaryAddIn to ensure it is connected, builds a text command from string-table fragments
' plus server, company or database settings, runs a reader on the shared connection, and reads
' only the first column of the first row before closing the reader. Callers then get that value as
' a threshold test, a count or an XML-escaped string.
#Region "--------------------------------------------------------- IMPORTS and NAMESPACE --------------------------------------------------------"

Imports System.Data.SqlClient

Namespace daltaDex

Public Class TGPBridge

#End Region

#Region "---------------------------------------------------------- FUNCTIONS SINGLE RECORD ----------------------------------------------------------"

	''' <summary>
	''' Only AccessID is passed on, with Nothing as the second argument; Entity, Range and Sequence
	''' are not read. The returned text comes from the string table whatever the import does.
	''' </summary>
	Public Shared Function Paste(ByVal AccessID As System.Guid, Entity As String, Range As System.Data.DataTable, Sequence As Object) As String
		App.ClickHandlers.ImportJournal(AccessID, Nothing)
		Return App.StringTable.ReadString(885934)
	End Function

	''' <summary>
	''' Nothing converts to Guid.Empty here, so every call returns the empty Guid.
	''' </summary>
	Public Shared Function Open(ByVal CodeID As String) As System.Guid
		Return Nothing
	End Function

	Public Shared Function Close(ByVal CodeID As String) As Boolean
		Close = True
	End Function

End Class

#End Region

End Namespace

#Region "--------------------------------------------------------------- CONSTANTS and ENUMS --------------------------------------------------------------"

Namespace App

#End Region

#Region "-------------------------------------------------------------------- PUBLIC and PRIVATE --------------------------------------------------------------------"
	Friend Class DatabaseQueries

		''' <summary>
		''' One TripleDES provider instance is held in a shared field for every user of the class.
		''' </summary>
		Public Shared CryptoProvider As New System.Security.Cryptography.TripleDESCryptoServiceProvider

#End Region

#Region "-------------------------------------------------------------------------- FUNCTIONS ----------------------------------------------------------------------------"

		Friend Shared Function HasMultipleRecords() As Boolean
			Dim SQLCmd As New SqlCommand
			Dim SQLReader As SqlDataReader
			Dim recordCount As Integer = 0

			Try

				DictionaryAddIn.EnsureConnected(False)
				SQLCmd.CommandType = CommandType.Text
				' Doubling single quotes lets the company id sit inside a quoted SQL literal
				' without ending it early.
				SQLCmd.CommandText = StringTable.ReadString(885949) & DictionaryAddIn.ServerName2 &
									   StringTable.ReadString(885994) & DictionaryAddIn.CompanyId.ToString().Replace("'", "''") & StringTable.ReadString(886049)
				SQLCmd.Connection = DictionaryAddIn.Connection
				SQLReader = SQLCmd.ExecuteReader
				' With no row, the count stays 0, so the result is False; a count of 1 also gives
				' False, and 2 gives True.
				If SQLReader.Read() Then
					recordCount = SQLReader(0)
				End If
				SQLReader.Close()
				' An exception anywhere in the Try is swallowed and the function falls through,
				' returning False.
				Return recordCount > 1
			Catch ex As Exception
			End Try
		End Function

		Friend Shared Function HasAnyRecords() As Boolean
			Dim SQLCmd As New SqlCommand
			Dim SQLReader As SqlDataReader
			Dim recordCount As Integer = 0

			Try

				DictionaryAddIn.EnsureConnected(False)
				SQLCmd.CommandType = CommandType.Text
				SQLCmd.CommandText = StringTable.ReadString(885949) & DictionaryAddIn.ServerName2 &
									   StringTable.ReadString(886086) & DictionaryAddIn.DatabaseName.ToString().Trim().Replace("'", "''") & StringTable.ReadString(790795)
				SQLCmd.Connection = DictionaryAddIn.Connection
				SQLReader = SQLCmd.ExecuteReader
				If SQLReader.Read() Then
					recordCount = SQLReader(0)
				End If
				SQLReader.Close()
				' A count of 1 already gives True here, while HasMultipleRecords needs at least 2.
				Return recordCount > 0
			Catch ex As Exception
			End Try
		End Function

		Friend Shared Function CountRecords() As Integer
			Dim SQLCmd As New SqlCommand
			Dim SQLReader As SqlDataReader
			Dim recordCount As Integer = 0

			Try
				DictionaryAddIn.EnsureConnected(False)
				SQLCmd.CommandType = CommandType.Text
				SQLCmd.CommandText = StringTable.ReadString(886141) & DictionaryAddIn.ServerName2 &
									   StringTable.ReadString(886184)
				SQLCmd.Connection = DictionaryAddIn.Connection
				SQLReader = SQLCmd.ExecuteReader
				If SQLReader.Read() Then
					recordCount = SQLReader(0)
				End If
				SQLReader.Close()
			Catch ex As Exception
			Finally : CountRecords = recordCount
			End Try

		End Function

		Friend Shared Function GetEscapedFirstValue() As String
			Dim SQLCmd As New SqlCommand
			Dim SQLReader As SqlDataReader
			Dim value As String = String.Empty

			' This call sits outside the Try, so a connection failure propagates instead of
			' yielding an empty string.
			DictionaryAddIn.EnsureConnected(False)
			Try
				SQLCmd.CommandType = CommandType.Text
				SQLCmd.CommandText = StringTable.ReadString(886247)
				SQLCmd.Connection = DictionaryAddIn.Connection
				SQLReader = SQLCmd.ExecuteReader
				If SQLReader.Read AndAlso Not SQLReader.IsDBNull(0) Then
					value = SQLReader(0)
				End If
				SQLReader.Close()
			Catch ex As Exception
			Finally : GetEscapedFirstValue = System.Security.SecurityElement.Escape(value)
			End Try

		End Function

	End Class

#End Region

#Region "------------------------------------------------------------------ CLASSES -------------------------------------------------------------------------"

	Friend Class UnusedHolder

	End Class

End Namespace

#End Region

#Region "----------------------------------------------------------------- STRUCTURES -----------------------------------------------------------------------"

#End Region
