<Global.System.ComponentModel.Description("HumanResources.JobCandidate: Résumés submitted to Human Resources by job applicants."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_JobCandidate_JobCandidateID (JobCandidateID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_JobCandidate_EmployeeID (EmployeeID)"),  _
 Global.System.Data.Linq.Mapping.TableAttribute(Name:="HumanResources.JobCandidate")>  _
Public Class JobCandidate
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _Id As Integer
	
	Private _EmployeeID As System.Nullable(Of Integer)
	
	Private _Resume1 As System.Xml.Linq.XElement
	
	Private _ModifiedDate As Date
	
	Private _Employee As System.Data.Linq.EntityRef(Of Employee)
	
	Public Sub New()
		MyBase.New
		Me._Employee = New System.Data.Linq.EntityRef(Of Employee)
	End Sub
	
	<Global.System.ComponentModel.Description("HumanResources.JobCandidate.JobCandidateID: Primary key for JobCandidate records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_JobCandidate_JobCandidateID (JobCandidateID)"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="JobCandidateID", Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property Id() As Integer
		Get
			Return Me._Id
		End Get
		Set
			If ((Me._Id = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Id = value
				Me.SendPropertyChanged("Id")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.JobCandidate.EmployeeID: Employee identification number if applicant was hired. Foreign key to Employee.EmployeeID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_JobCandidate_EmployeeID (EmployeeID)"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmployeeID", DbType:="int")>  _
	Public Property EmployeeID() As System.Nullable(Of Integer)
		Get
			Return Me._EmployeeID
		End Get
		Set
			If (Me._EmployeeID.Equals(value) = false) Then
				If Me._Employee.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._EmployeeID = value
				Me.SendPropertyChanged("EmployeeID")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.JobCandidate.Resume: Résumé in XML format."),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="Resume", Storage:="_Resume1", DbType:="xml", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property Resume1() As System.Xml.Linq.XElement
		Get
			Return Me._Resume1
		End Get
		Set
			If (Object.Equals(Me._Resume1, value) = false) Then
				Me.SendPropertyChanging
				Me._Resume1 = value
				Me.SendPropertyChanged("Resume1")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.JobCandidate.ModifiedDate: Date and time the record was last updated."),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true)>  _
	Public Property ModifiedDate() As Date
		Get
			Return Me._ModifiedDate
		End Get
		Set
			If ((Me._ModifiedDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ModifiedDate = value
				Me.SendPropertyChanged("ModifiedDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Employee_JobCandidate", Storage:="_Employee", ThisKey:="EmployeeID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property Employee() As Employee
		Get
			Return Me._Employee.Entity
		End Get
		Set
			Dim previousValue As Employee = Me._Employee.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Employee.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._Employee.Entity = Nothing
					previousValue.JobCandidates.Remove(Me)
				End If
				Me._Employee.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.JobCandidates.Add(Me)
					Me._EmployeeID = value.Id
				Else
					Me._EmployeeID = CType(Nothing,System.Nullable(Of Integer))
				End If
				Me.SendPropertyChanged("Employee")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
