' Maps each row of the HumanResources.vJobCandidateEducation view to an object for LINQ to SQL,
' with one private field per column and a public property around it. When LINQ to SQL builds
' objects from query results, it writes straight into the fields named by each ColumnAttribute's
' Storage, so the setters run only when calling code assigns a value. Each setter assigns only
' when the new value differs from the stored one. No change events are raised, and the class has
' no other logic.
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="HumanResources.vJobCandidateEducation")> _
<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation: Displays the content from each education related element in the xml column Resume in the HumanResources.JobCandidate table. The content has been localized into French, Simplified Chinese and Thai. Some data may not display correctly unless supplemental language support is installed.")> _
Partial Public Class vJobCandidateEducation
	
	''' <summary>
	''' Backing field for the identity column, and the only field that cannot hold Nothing; a new
	''' instance starts at 0.
	''' </summary>
	Private _JobCandidateID As Integer
	
	Private _EduLevel As String
	
	''' <summary>
	''' Nullable because the datetime column allows NULL; HasValue is False when the education entry
	''' has no start date.
	''' </summary>
	Private _EduStartDate As System.Nullable(Of Date)
	
	Private _EduEndDate As System.Nullable(Of Date)
	
	Private _EduDegree As String
	
	Private _EduMajor As String
	
	Private _EduMinor As String
	
	Private _EduGPA As String
	
	Private _EduGPAScale As String
	
	Private _EduSchool As String
	
	Private _EduLocCountryRegion As String
	
	Private _EduLocState As String
	
	Private _EduLocCity As String
	
	''' <summary>
	''' LINQ to SQL needs this parameterless constructor to create an instance for each result row
	''' before it fills the fields.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' With IsDbGenerated and AutoSync.Always, LINQ to SQL reads this value back from the database
	''' after an insert or update, so a value assigned here does not survive a submit.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_JobCandidateID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.JobCandidateID")>  _
	Public Property JobCandidateID() As Integer
		Get
			Return Me._JobCandidateID
		End Get
		Set
			' Assigning the value already stored is a no-op, so setting 5 on a row whose ID is 5
			' changes nothing.
			If ((Me._JobCandidateID = value)  _
						= false) Then
				Me._JobCandidateID = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' The brackets in Name keep "Edu.Level" as one column identifier, so SQL does not read the dot
	''' as a separator between a table and a column.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.Level]", Storage:="_EduLevel", DbType:="nvarchar(max)")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.Level]")>  _
	Public Property EduLevel() As String
		Get
			Return Me._EduLevel
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side: Nothing against Nothing is
			' equal, so nothing is assigned. The comparison is ordinal and case-sensitive, so
			' changing "BS" to "bs" does assign.
			If (String.Equals(Me._EduLevel, value) = false) Then
				Me._EduLevel = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.StartDate]", Storage:="_EduStartDate", DbType:="datetime")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.StartDate]")>  _
	Public Property EduStartDate() As System.Nullable(Of Date)
		Get
			Return Me._EduStartDate
		End Get
		Set
			' A Nullable without a value equals only another Nullable without a value. DateTime
			' equality compares ticks and ignores Kind, so a Utc date and a Local date with the
			' same ticks count as unchanged.
			If (Me._EduStartDate.Equals(value) = false) Then
				Me._EduStartDate = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.EndDate]", Storage:="_EduEndDate", DbType:="datetime")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.EndDate]")>  _
	Public Property EduEndDate() As System.Nullable(Of Date)
		Get
			Return Me._EduEndDate
		End Get
		Set
			If (Me._EduEndDate.Equals(value) = false) Then
				Me._EduEndDate = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' The setter does not check the 50-character limit given in DbType, so a longer string is
	''' accepted here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.Degree]", Storage:="_EduDegree", DbType:="nvarchar(50)")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.Degree]")>  _
	Public Property EduDegree() As String
		Get
			Return Me._EduDegree
		End Get
		Set
			If (String.Equals(Me._EduDegree, value) = false) Then
				Me._EduDegree = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.Major]", Storage:="_EduMajor", DbType:="nvarchar(50)")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.Major]")>  _
	Public Property EduMajor() As String
		Get
			Return Me._EduMajor
		End Get
		Set
			If (String.Equals(Me._EduMajor, value) = false) Then
				Me._EduMajor = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.Minor]", Storage:="_EduMinor", DbType:="nvarchar(50)")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.Minor]")>  _
	Public Property EduMinor() As String
		Get
			Return Me._EduMinor
		End Get
		Set
			If (String.Equals(Me._EduMinor, value) = false) Then
				Me._EduMinor = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' The GPA is stored as text, not as a number, so the setter compares characters: changing
	''' "3.5" to "3.50" counts as a change and is assigned.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.GPA]", Storage:="_EduGPA", DbType:="nvarchar(5)")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.GPA]")>  _
	Public Property EduGPA() As String
		Get
			Return Me._EduGPA
		End Get
		Set
			If (String.Equals(Me._EduGPA, value) = false) Then
				Me._EduGPA = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Kept as text like EduGPA, so any arithmetic between GPA and scale needs parsing by the
	''' caller.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.GPAScale]", Storage:="_EduGPAScale", DbType:="nvarchar(5)")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.GPAScale]")>  _
	Public Property EduGPAScale() As String
		Get
			Return Me._EduGPAScale
		End Get
		Set
			If (String.Equals(Me._EduGPAScale, value) = false) Then
				Me._EduGPAScale = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.School]", Storage:="_EduSchool", DbType:="nvarchar(100)")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.School]")>  _
	Public Property EduSchool() As String
		Get
			Return Me._EduSchool
		End Get
		Set
			If (String.Equals(Me._EduSchool, value) = false) Then
				Me._EduSchool = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' The two dots in this name make the brackets just as necessary as for the single-dot columns.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.Loc.CountryRegion]", Storage:="_EduLocCountryRegion", DbType:="nvarchar(100)")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.Loc.CountryRegion]")>  _
	Public Property EduLocCountryRegion() As String
		Get
			Return Me._EduLocCountryRegion
		End Get
		Set
			If (String.Equals(Me._EduLocCountryRegion, value) = false) Then
				Me._EduLocCountryRegion = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.Loc.State]", Storage:="_EduLocState", DbType:="nvarchar(100)")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.Loc.State]")>  _
	Public Property EduLocState() As String
		Get
			Return Me._EduLocState
		End Get
		Set
			If (String.Equals(Me._EduLocState, value) = false) Then
				Me._EduLocState = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Edu.Loc.City]", Storage:="_EduLocCity", DbType:="nvarchar(100)")>  _
	<Global.System.ComponentModel.Description("HumanResources.vJobCandidateEducation.[Edu.Loc.City]")>  _
	Public Property EduLocCity() As String
		Get
			Return Me._EduLocCity
		End Get
		Set
			' Same check as the other string setters: a value equal to the stored one is dropped,
			' and Nothing replacing text is assigned.
			If (String.Equals(Me._EduLocCity, value) = false) Then
				Me._EduLocCity = value
			End If
		End Set
	End Property
End Class
