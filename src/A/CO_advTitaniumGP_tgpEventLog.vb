' Holds the settings a PropertyGrid shows for a log table: read-only size figures under "Data
' Size" and editable clean-up job settings under "Clean up SQL Job". Each property reads and
' writes one field with no checks and no change notification. Attributes drive the grid: category,
' display name and help text, DefaultValue for bold-versus-normal display and Reset, the three
' converter classes for fixed drop-down lists, and MultilineStringEditor for the long text fields.
' Field initializers repeat each matching DefaultValue, so a new instance shows those values as
' unchanged.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Namespace A
Public Class CO_advTitaniumGP_tgpEventLog
    ''' <summary>
    ''' The five size fields are text, not numbers, and have no initializer, so they stay Nothing
    ''' until calling code sets them through the property setters.
    ''' </summary>
    Private CO__dataSpace As String
    Private CO__indexSize As String
    Private CO__reservedSpace As String
    Private CO__rows As String
    Private CO__unusedSpace As String
    ''' <summary>
    ''' Each initializer here must match the DefaultValue attribute of its property; if they differ,
    ''' a fresh object shows as modified in the grid and Reset puts a different value back.
    ''' </summary>
    Private CO__frequency As String = "Daily"
    Private CO__hour As Integer = 2
    Private CO__jobDescription As String = "Job to remove older data and maintain size control in the database."
    Private CO__jobName As String = "TitaniumGP - Maintain Log Table"
    Private CO__limitIn As String = "Days"
    ''' <summary>
    ''' Kept as a String though CO_LimitTo is Integer: 365 is stored as "365" and converted back on
    ''' each get, and each set stores the Integer's text.
    ''' </summary>
    Private CO__limitTo As String = 365
    ''' <summary>
    ''' Starts as "Disabled", one of the two values the Enabled/Disabled converter offers.
    ''' </summary>
    Private CO__cleanUpJob As String = "Disabled"

    ''' <summary>
    ''' ReadOnlyAttribute only stops editing in the grid; the public setter still lets code fill in
    ''' the figure, as for the other four Data Size properties.
    ''' </summary>
    <CategoryAttribute("Data Size")> _
       <DisplayName("Rows")> _
       <DescriptionAttribute("Rows in the log table")> _
       <ReadOnlyAttribute(True)> _
       Public Property CO_Rows() As String
        Get
            Return Me.CO__rows
        End Get
        Set(ByVal value As String)
            Me.CO__rows = value
        End Set
    End Property

    <CategoryAttribute("Data Size")> _
       <DisplayName("Reserved Space")> _
       <DescriptionAttribute("Reserved space in KB for this table")> _
       <ReadOnlyAttribute(True)> Public Property CO_ReservedSpace() As String
        Get
            Return Me.CO__reservedSpace
        End Get
        Set(ByVal value As String)
            Me.CO__reservedSpace = value
        End Set
    End Property

    <CategoryAttribute("Data Size")> _
   <DisplayName("Data space used")> _
   <DescriptionAttribute("Data space in KB for this table")> _
   <ReadOnlyAttribute(True)> Public Property CO_DataSpace() As String
        Get
            Return Me.CO__dataSpace
        End Get
        Set(ByVal value As String)
            Me.CO__dataSpace = value
        End Set
    End Property

    <CategoryAttribute("Data Size")> _
      <DisplayName("Index space used")> _
      <DescriptionAttribute("Index Space used in KB")> _
    <ReadOnlyAttribute(True)> Public Property CO_IndexSize() As String
        Get
            Return Me.CO__indexSize
        End Get
        Set(ByVal value As String)
            Me.CO__indexSize = value
        End Set
    End Property

    <CategoryAttribute("Data Size")> _
   <DisplayName("Unused space")> _
    <DescriptionAttribute("Unused space in KB")> _
    <ReadOnlyAttribute(True)> Public Property CO_Unused() As String
        Get
            Return Me.CO__unusedSpace
        End Get
        Set(ByVal value As String)
            Me.CO__unusedSpace = value
        End Set
    End Property

    ''' <summary>
    ''' Being read-only, the grid shows the Enabled/Disabled list but does not let the user pick
    ''' from it, so only code changes this value.
    ''' </summary>
    <CategoryAttribute("Clean up SQL Job")> _
    <DisplayName("Cleanup Job")> _
    <DescriptionAttribute("Enable or Disable SQL Job to clean up older entries")> _
    <DefaultValue("Disabled")> _
    <TypeConverter(GetType(CO_advTitaniumGP_EnableDisableConverter))> _
    <ReadOnlyAttribute(True)> Public Property CO_Enabled() As String
        Get
            Return Me.CO__cleanUpJob
        End Get
        Set(ByVal value As String)
            Me.CO__cleanUpJob = value
        End Set
    End Property

    ''' <summary>
    ''' The grid converts typed text with the Integer converter, so non-numeric input is refused
    ''' before the setter runs; no range check follows.
    ''' </summary>
    <CategoryAttribute("Clean up SQL Job")> _
    <DisplayName("Limit To")> _
    <DescriptionAttribute("Number of Days or KB to allow in the table")> _
    <DefaultValue(365)> _
    Public Property CO_LimitTo() As Integer
        Get
            Return Me.CO__limitTo
        End Get
        Set(ByVal value As Integer)
            Me.CO__limitTo = value
        End Set
    End Property

    ''' <summary>
    ''' MultilineStringEditor gives a drop-down text box in which line breaks can be entered; the
    ''' text is stored exactly as typed.
    ''' </summary>
    <CategoryAttribute("Clean up SQL Job")> _
    <DisplayName("Job Name")> _
    <DescriptionAttribute("SQL Job Name, Company name will be added")> _
    <DefaultValue("TitaniumGP - Maintain Log Table")> _
    <EditorAttribute(GetType(MultilineStringEditor), GetType(UITypeEditor))> _
    Public Property CO_JobName() As String
        Get
            Return Me.CO__jobName
        End Get
        Set(ByVal value As String)
            Me.CO__jobName = value
        End Set
    End Property

    <CategoryAttribute("Clean up SQL Job")> _
    <DefaultValue("Job to remove older data and maintain size control in the database.")> _
    <EditorAttribute(GetType(MultilineStringEditor), GetType(UITypeEditor))> _
    <DisplayName("Job Description")> _
    <DescriptionAttribute("SQL Job Description")> _
    Public Property CO_JobDescription() As String
        Get
            Return Me.CO__jobDescription
        End Get
        Set(ByVal value As String)
            Me.CO__jobDescription = value
        End Set
    End Property

    ''' <summary>
    ''' The exclusive standard values make the grid accept only Daily, None or Weekly here, but code
    ''' can still set any string through the setter.
    ''' </summary>
    <CategoryAttribute("Clean up SQL Job")> _
    <DisplayName("Frequency")> _
    <DefaultValue("Daily")> _
    <DescriptionAttribute("Frequency that this job should execute")> _
    <TypeConverter(GetType(CO_advTitaniumGP_FrequencyConverter))> _
    Public Property CO_Frequency() As String
        Get
            Return Me.CO__frequency
        End Get
        Set(ByVal value As String)
            Me.CO__frequency = value
        End Set
    End Property

    ''' <summary>
    ''' As with Frequency, the grid limits this to Days or KB while code may assign anything.
    ''' </summary>
    <CategoryAttribute("Clean up SQL Job")> _
    <DisplayName("Limit In")> _
    <DescriptionAttribute("Number of Days or KB to allow in the table")> _
    <DefaultValue("Days")> _
    <TypeConverter(GetType(CO_advTitaniumGP_LimitInConverter))> _
    Public Property CO_LimitIn() As String
        Get
            Return Me.CO__limitIn
        End Get
        Set(ByVal value As String)
            Me.CO__limitIn = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores any Integer unchanged, so keeping the hour within 0 to 23 is left to the
    ''' caller or the grid user.
    ''' </summary>
    <CategoryAttribute("Clean up SQL Job")> _
    <DisplayName("Hour")> _
    <DescriptionAttribute("Hour to Execute SQL Job (Integer from 0 to 23) ")> _
    <DefaultValue(2)> _
    Public Property CO_Hour() As Integer
        Get
            Return Me.CO__hour
        End Get
        Set(ByVal value As Integer)
            Me.CO__hour = value
        End Set
    End Property

    ' Written with the clean-up job (CO00302 LimitBy, LimitOcc); no value is set until the grid edits them.
    <CategoryAttribute("Clean up SQL Job")> _
    <DisplayName("Limit By")> _
    Public Property CO_LimitBy() As String

    ''' <summary>
    ''' Auto-implemented with no DefaultValue or TypeConverter, so it starts at 0 and the grid
    ''' accepts any whole number that Integer conversion allows.
    ''' </summary>
    <CategoryAttribute("Clean up SQL Job")> _
    <DisplayName("Limit Occurrences")> _
    Public Property CO_LimitOcc() As Integer

End Class
End Namespace
