Namespace daltaDex
''' <summary>
''' Plain holder for one command passed between sessions. It does no validation, so callers decide
''' which fields must be filled. Unassigned string fields stay Nothing, dates stay at the minimum
''' Date, and Processed stays False.
''' </summary>
Public Class TGPCommand
    Private _from As String 'The user who sent the command
    Private _to As String 'The user who should receive the command
    Private _fromipaddress As String 'The client ip address of the computer that sent this command
    Private _toipaddress As String 'The client ip address of the computer that should receive this command
    Private _fromsqlsession As String 'The sql spid of the connection that sent this command
    Private _tosqlsession As String 'The sql spid of the connection that should receive this command

    Private _companyid As String 'The company the command is being sent to
    Private _command As String 'The command being sent
    Private _interid As String 'Used for internal processing
    Private _computername As String 'The name of the computer running the process
    Private _remotesession As String 'Is the spid running as a remote session?
    Private _remotedisconnected As String 'Is it a remote session that has been disconnected (0 = not remote, 1 = remote connected, 2 = remote disconnected)
    Private _sessionlocked As String 'Is the session locked
    Private _ipaddress As String 'The ipaddress of the connection
    Private _idletime As String 'How long has this session been idle?
    Private _message As String 'Optional message
    Private _version As String 'Version of TWS that is sending the command
    Private _timestarted As Date 'When was the command sent?
    Private _timeexpires As Date
    Private _timestamp As String 'Actual time the command was sent (SQL Server time)
    Private _rowid As String
    Private _processed As Boolean = False 'Has this command already been processed?
    Public Property FromID() As String
        Get
            Return _from
        End Get
        Set(ByVal value As String)
            _from = value
        End Set
    End Property
    Public Property ToID() As String
        Get
            Return _to
        End Get
        Set(ByVal value As String)
            _to = value
        End Set
    End Property
    Public Property FromIPAddress() As String
        Get
            Return _fromipaddress
        End Get
        Set(ByVal value As String)
            ' Nothing and empty are both stored as "", so once assigned this property never
            ' returns Nothing and callers can compare with "" without a null check. Before the
            ' first assignment it still returns Nothing, because the field starts as Nothing.
            If String.IsNullOrEmpty(value) = True Then
                _fromipaddress = ""
            Else
                _fromipaddress = value
            End If
        End Set
    End Property
    Public Property ToIPAddress() As String
        Get
            Return _toipaddress
        End Get
        Set(ByVal value As String)
            ' Same blanking of Nothing to "" as FromIPAddress.
            If String.IsNullOrEmpty(value) = True Then
                _toipaddress = ""
            Else
                _toipaddress = value
            End If
        End Set
    End Property
    Public Property FromSQLSessionID() As String
        Get
            Return _fromsqlsession
        End Get
        Set(ByVal value As String)
            ' Same blanking of Nothing to "" as FromIPAddress.
            If String.IsNullOrEmpty(value) = True Then
                _fromsqlsession = ""
            Else
                _fromsqlsession = value
            End If
        End Set
    End Property
    Public Property ToSQLSessionID() As String
        Get
            Return _tosqlsession
        End Get
        Set(ByVal value As String)
            ' Same blanking of Nothing to "" as FromIPAddress.
            If String.IsNullOrEmpty(value) = True Then
                _tosqlsession = ""
            Else
                _tosqlsession = value
            End If
        End Set
    End Property
    Public Property CompanyID() As String
        Get
            Return _companyid
        End Get
        Set(ByVal value As String)
            ' Same blanking of Nothing to "" as FromIPAddress.
            If String.IsNullOrEmpty(value) = True Then
                _companyid = ""
            Else
                _companyid = value
            End If
        End Set
    End Property
    Public Property InterID() As String
        Get
            Return _interid
        End Get
        Set(ByVal value As String)
            ' Same blanking of Nothing to "" as FromIPAddress.
            If String.IsNullOrEmpty(value) = True Then
                _interid = ""
            Else
                _interid = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored exactly as given, Nothing included, unlike the address, session, company and InterID
    ''' properties, which blank Nothing to "".
    ''' </summary>
    Public Property Command() As String
        Get
            Return _command
        End Get
        Set(ByVal value As String)
            _command = value
        End Set
    End Property
    Public Property Message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property
    Public Property Version() As String
        Get
            Return _version
        End Get
        Set(ByVal value As String)
            _version = value
        End Set
    End Property
    ''' <summary>
    ''' Date is a value type, so an unset start time reads as the minimum Date rather than Nothing.
    ''' Check for that before doing any time arithmetic with it.
    ''' </summary>
    Public Property TimeStarted() As Date
        Get
            Return _timestarted
        End Get
        Set(ByVal value As Date)
            _timestarted = value
        End Set
    End Property
    Public Property ComputerName() As String
        Get
            Return _computername
        End Get
        Set(ByVal value As String)
            _computername = value
        End Set
    End Property
    Public Property RemoteSession() As String
        Get
            Return _remotesession
        End Get
        Set(ByVal value As String)
            _remotesession = value
        End Set
    End Property
    ''' <summary>
    ''' The state code is held as text, so compare it against the strings "0", "1" or "2" rather
    ''' than against numbers.
    ''' </summary>
    Public Property RemoteDisconnected() As String
        Get
            Return _remotedisconnected
        End Get
        Set(ByVal value As String)
            _remotedisconnected = value
        End Set
    End Property
    Public Property SessionLocked() As String
        Get
            Return _sessionlocked
        End Get
        Set(ByVal value As String)
            _sessionlocked = value
        End Set
    End Property
    Public Property IPAddress() As String
        Get
            Return _ipaddress
        End Get
        Set(ByVal value As String)
            _ipaddress = value
        End Set
    End Property
    Public Property IdleTime() As String
        Get
            Return _idletime
        End Get
        Set(ByVal value As String)
            _idletime = value
        End Set
    End Property
    ''' <summary>
    ''' Same as TimeStarted: an unset expiry is the minimum Date, which any comparison with the
    ''' current time treats as already past.
    ''' </summary>
    Public Property TimeExpires() As Date
        Get
            Return _timeexpires
        End Get
        Set(ByVal value As Date)
            _timeexpires = value
        End Set
    End Property
    Public Property TimeStamp() As String
        Get
            Return _timestamp
        End Get
        Set(ByVal value As String)
            _timestamp = value
        End Set
    End Property
    ''' <summary>
    ''' Starts False and nothing in this class changes it, so it only becomes True when a caller
    ''' marks the command handled.
    ''' </summary>
    Public Property Processed() As Boolean
        Get
            Return _processed
        End Get
        Set(ByVal value As Boolean)
            _processed = value
        End Set
    End Property
    Public Property RowID() As String
        Get
            Return _rowid
        End Get
        Set(ByVal value As String)
            _rowid = value
        End Set
    End Property
End Class
End Namespace
