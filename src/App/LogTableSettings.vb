' Describes one log table as properties for a PropertyGrid. Read-only size figures are held as
' plain strings, and editable settings describe a scheduled clean-up SQL job. Each property reads
' and writes its own private field with no checks. System.ComponentModel attributes tell the grid
' the label, help text, category, default, editor and converter to use. Several defaults come from
' StringTable.ReadString when the instance is constructed.
Namespace App
Class LogTableSettings
#Region " Data Size"

    ''' <summary>
    ''' Size figures are stored as whatever text the caller assigns, so units and formatting are the
    ''' caller's job. ReadOnly only blocks editing in the grid; the public setter is how code fills
    ''' these values.
    ''' </summary>
    <System.ComponentModel.DisplayName("Data space used")> _
    <System.ComponentModel.Description("Data space in KB for this table")> _
    <System.ComponentModel.Category("Data Size")> _
    <System.ComponentModel.ReadOnly(true)> _
    Public Property DataSpaceUsed As String
        Get
            Return _dataSpaceUsed
        End Get
        Set(value As String)
            _dataSpaceUsed = value
        End Set
    End Property
    Private _dataSpaceUsed As String

    <System.ComponentModel.DisplayName("Index space used")> _
    <System.ComponentModel.Description("Index Space used in KB")> _
    <System.ComponentModel.Category("Data Size")> _
    <System.ComponentModel.ReadOnly(True)> _
    Public Property IndexSpaceUsed As String
        Get
            Return _indexSpaceUsed
        End Get
        Set(value As String)
            _indexSpaceUsed = value
        End Set
    End Property
    Private _indexSpaceUsed As String

    <System.ComponentModel.DisplayName("Unused space")> _
    <System.ComponentModel.Description("Unused space in KB")> _
    <System.ComponentModel.Category("Data Size")> _
    <System.ComponentModel.ReadOnly(True)> _
    Public Property UnusedSpace As String
        Get
            Return _unusedSpace
        End Get
        Set(value As String)
            _unusedSpace = value
        End Set
    End Property
    Private _unusedSpace As String

    <System.ComponentModel.DisplayName("Rows")> _
    <System.ComponentModel.Description("Rows in the log table")> _
    <System.ComponentModel.Category("Data Size")> _
    <System.ComponentModel.ReadOnly(True)> _
    Public Property Rows As String
        Get
            Return _rows
        End Get
        Set(value As String)
            _rows = value
        End Set
    End Property
    Private _rows As String

    <System.ComponentModel.DisplayName("Reserved Space")> _
    <System.ComponentModel.Description("Reserved space in KB for this table")> _
    <System.ComponentModel.Category("Data Size")> _
    <System.ComponentModel.ReadOnly(True)> _
    Public Property ReservedSpace As String
        Get
            Return _reservedSpace
        End Get
        Set(value As String)
            _reservedSpace = value
        End Set
    End Property
    Private _reservedSpace As String
#End Region

#Region " Clean up SQL Job"

    ''' <summary>
    ''' The grid compares the current value with DefaultValue to decide whether to show it in bold
    ''' and whether Reset is offered. The field initializer below must therefore stay equal to 2.
    ''' </summary>
    <System.ComponentModel.DefaultValue(2)> _
    <System.ComponentModel.DisplayName("Hour")> _
    <System.ComponentModel.Description("Hour to Execute SQL Job (Integer from 0 to 23) ")> _
    <System.ComponentModel.Category("Clean up SQL Job")> _
    Public Property Hour As Integer
        Get
            ' The 0 to 23 range in the description is not checked here, so any Integer assigned is
            ' stored and returned unchanged.
            Return _hour
        End Get
        Set(value As Integer)
            _hour = value
        End Set
    End Property

    ''' <summary>
    ''' Starting at 2, the same as DefaultValue, makes a new instance show this property as
    ''' unmodified.
    ''' </summary>
    Private _hour As Integer = 2


    ''' <summary>
    ''' The TypeConverter attribute only shapes how the grid offers and converts values. The stored
    ''' value stays an ordinary String that code may set to anything.
    ''' </summary>
    <System.ComponentModel.DisplayName("Frequency")> _
    <System.ComponentModel.DefaultValue("Daily")> _
    <System.ComponentModel.TypeConverterAttribute(GetType(A.CO_advTitaniumGP_FrequencyConverter))> _
    <System.ComponentModel.Description("Frequency that this job should execute")> _
    <System.ComponentModel.Category("Clean up SQL Job")> _
    Public Property Frequency As String
        Get
            Return _frequency
        End Get
        Set(value As String)
            _frequency = value
        End Set
    End Property
    ''' <summary>
    ''' This is evaluated once per new instance, so ReadString runs during construction for each
    ''' field initialised this way.
    ''' </summary>
    Private _frequency As String = StringTable.ReadString(4044233)
    ''' <summary>
    ''' Number of Days or KB to allow in the table
    ''' </summary>
    <System.ComponentModel.DisplayName("Limit In")> _
    <System.ComponentModel.DefaultValue("Days")> _
    <System.ComponentModel.TypeConverterAttribute(GetType(A.CO_advTitaniumGP_LimitInConverter))> _
    <System.ComponentModel.Description("Number of Days or KB to allow in the table")> _
    <System.ComponentModel.Category("Clean up SQL Job")> _
    Public Property LimitIn As String
        Get
            Return _limitIn
        End Get
        Set(value As String)
            _limitIn = value
        End Set
    End Property
    ''' <summary>
    ''' This starting value comes from StringTable rather than a literal. Whether the grid treats it
    ''' as the default depends on it matching the DefaultValue text above.
    ''' </summary>
    Private _limitIn As String = StringTable.ReadString(3810121)

    ''' <summary>
    ''' LimitTo is exposed as an Integer but kept in a String field, so every read and write
    ''' converts.
    ''' </summary>
    <System.ComponentModel.DisplayName("Limit To")> _
    <System.ComponentModel.DefaultValue(365)> _
    <System.ComponentModel.Description("Number of Days or KB to allow in the table")> _
    <System.ComponentModel.Category("Clean up SQL Job")> _
    Public Property LimitTo As Integer
        Get
            ' CInt parses the stored text. Because only the setter and the initializer write the
            ' field, the text is always produced by CStr. For example, setting 30 stores "30" and
            ' reading gives back 30.
            Return CInt(_limitTo)
        End Get
        Set(value As Integer)
            _limitTo = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' CStr(365) gives "365", which reads back as 365 and matches DefaultValue(365).
    ''' </summary>
    Private _limitTo As String = CStr(365)

    ''' <summary>
    ''' Because of ReadOnly, the grid shows this job state without letting the user pick a value.
    ''' Code still changes it through the setter.
    ''' </summary>
    <System.ComponentModel.DefaultValue("Disabled")> _
    <System.ComponentModel.DisplayName("Cleanup Job")> _
    <System.ComponentModel.Description("Enable or Disable SQL Job to clean up older entries")> _
    <System.ComponentModel.Category("Clean up SQL Job")> _
    <System.ComponentModel.TypeConverterAttribute(GetType(A.CO_advTitaniumGP_EnableDisableConverter))> _
    <System.ComponentModel.ReadOnly(True)> _
    Public Property CleanupJob As String
        Get
            Return _cleanupJob
        End Get
        Set(value As String)
            _cleanupJob = value
        End Set
    End Property
    Private _cleanupJob As String = StringTable.ReadString(108748)


    ''' <summary>
    ''' MultilineStringEditor lets the grid edit this value in a drop-down multi-line text box
    ''' instead of a single-line cell.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), _
                                  GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.DefaultValue("TitaniumGP - Maintain Log Table")> _
    <System.ComponentModel.DisplayName("Job Name")> _
    <System.ComponentModel.Description("SQL Job Name, Company name will be added")> _
    <System.ComponentModel.Category("Clean up SQL Job")> _
    Public Property JobName As String
        Get
            Return _jobName
        End Get
        Set(value As String)
            _jobName = value
        End Set
    End Property
    ''' <summary>
    ''' The starting job name comes from StringTable per instance, not from the DefaultValue literal
    ''' above.
    ''' </summary>
    Private _jobName As String = StringTable.ReadString(4045580)

    <System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.DefaultValue("Job to remove older data and maintain size control in the database.")> _
    <System.ComponentModel.DisplayName("Job Description")> _
    <System.ComponentModel.Description("SQL Job Description")> _
    <System.ComponentModel.Category("Clean up SQL Job")> _
    Public Property JobDescription As String
        Get
            Return _jobDescription
        End Get
        Set(value As String)
            _jobDescription = value
        End Set
    End Property
    ''' <summary>
    ''' The description is initialised the same way as the job name. It is edited with the same
    ''' multi-line editor.
    ''' </summary>
    Private _jobDescription As String = StringTable.ReadString(4045716)
#End Region

End Class
End Namespace
