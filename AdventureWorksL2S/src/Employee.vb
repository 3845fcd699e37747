' Maps rows of the HumanResources.Employee table to a LINQ to SQL entity that reports its own
' changes. Each column setter does nothing when the value is unchanged; otherwise it raises
' PropertyChanging, stores the field, then raises PropertyChanged, so a change tracker sees the
' original value before the write. Relationships are kept consistent on both sides: the EntitySet
' collections call attach and detach callbacks that set the child's back-reference, and the
' ParentEmployee and Contact setters update the matching foreign key fields. The ContactID and
' ManagerID setters refuse direct changes once their reference has been loaded or assigned, so
' keys and references cannot drift apart.
Option Strict On
Option Explicit On

Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

''' <summary>
''' The Table attribute binds the class to HumanResources.Employee; the Description text is joined
''' with CR LF pairs (ChrW(13) and ChrW(10)) so that each index name sits on its own line.
''' </summary>
<Table(Name:="HumanResources.Employee")>  _
   <Description("HumanResources.Employee: Employee information such as salary, department, and title." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Employee_EmployeeID (EmployeeID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Employee_LoginID (LoginID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Employee_NationalIDNumber (NationalIDNumber); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Employee_rowguid (rowguid); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_Employee_ManagerID (ManagerID)")>  _
Public Class Employee
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	#Region "Private Fields"
	''' <summary>
	''' Holds EmployeeID; because the column names this field as Storage, LINQ to SQL writes it
	''' directly when loading or syncing after an insert, bypassing the Id setter and its events.
	''' </summary>
	Private _Id As Integer
	
	Private _NationalIDNumber As String
	
	Private _ContactID As Integer
	
	Private _LoginID As String
	
	''' <summary>
	''' Nullable because the ManagerID column allows NULL; Nothing means the employee has no
	''' manager. The ManagerID setter and the ParentEmployee setter both write this field.
	''' </summary>
	Private _ManagerID As System.Nullable(Of Integer)
	
	Private _Title As String
	
	Private _BirthDate As Date
	
	Private _MaritalStatus As Char
	
	Private _Gender As Char
	
	Private _HireDate As Date
	
	Private _SalariedFlag As Boolean
	
	Private _VacationHours As Short
	
	Private _SickLeaveHours As Short
	
	Private _CurrentFlag As Boolean
	
	Private _Rowguid As System.Guid
	
	Private _ModifiedDate As Date
	
	''' <summary>
	''' Each EntitySet holds the many side of a one-to-many association, and each EntityRef holds a
	''' single related entity that is loaded or assigned on demand.
	''' </summary>
	Private _PurchaseOrderHeaders As EntitySet(Of PurchaseOrderHeader)
	
	Private _ChildEmployees As EntitySet(Of Employee)
	
	Private _SalesPerson As EntityRef(Of SalesPerson)
	
	Private _EmployeeAddresses As EntitySet(Of EmployeeAddress)
	
	Private _EmployeeDepartmentHistories As EntitySet(Of EmployeeDepartmentHistory)
	
	Private _EmployeePayHistories As EntitySet(Of EmployeePayHistory)
	
	Private _JobCandidates As EntitySet(Of JobCandidate)
	
	Private _ParentEmployee As EntityRef(Of Employee)
	
	Private _Contact As EntityRef(Of Contact)
	
	''' <summary>
	''' One shared instance with an empty property name is reused for every PropertyChanging
	''' notification, so raising it allocates nothing, but listeners cannot tell which property is
	''' about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	#End Region
	
	''' <summary>
	''' Each EntitySet receives this object's attach and detach callbacks, so adding or removing a
	''' child through the collection also sets or clears that child's reference back to this
	''' employee. The EntityRefs start with no loaded or assigned value, which is what lets
	''' ContactID and ManagerID be set directly on a fresh object.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._PurchaseOrderHeaders = New EntitySet(Of PurchaseOrderHeader)(AddressOf Me.attach_PurchaseOrderHeaders, AddressOf Me.detach_PurchaseOrderHeaders)
		Me._ChildEmployees = New EntitySet(Of Employee)(AddressOf Me.attach_ChildEmployees, AddressOf Me.detach_ChildEmployees)
		Me._SalesPerson = New EntityRef(Of SalesPerson)
		Me._EmployeeAddresses = New EntitySet(Of EmployeeAddress)(AddressOf Me.attach_EmployeeAddresses, AddressOf Me.detach_EmployeeAddresses)
		Me._EmployeeDepartmentHistories = New EntitySet(Of EmployeeDepartmentHistory)(AddressOf Me.attach_EmployeeDepartmentHistories, AddressOf Me.detach_EmployeeDepartmentHistories)
		Me._EmployeePayHistories = New EntitySet(Of EmployeePayHistory)(AddressOf Me.attach_EmployeePayHistories, AddressOf Me.detach_EmployeePayHistories)
		Me._JobCandidates = New EntitySet(Of JobCandidate)(AddressOf Me.attach_JobCandidates, AddressOf Me.detach_JobCandidates)
		Me._ParentEmployee = New EntityRef(Of Employee)
		Me._Contact = New EntityRef(Of Contact)
	End Sub
	
	#Region "Mapped columns"
	''' <summary>
	''' Identity primary key: the database chooses the value on insert, and AutoSync.OnInsert copies
	''' it back into _Id after the insert, so a new object reads 0 until it has been submitted.
	''' </summary>
	<Column(Name:="EmployeeID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
	 Description("HumanResources.Employee.EmployeeID: Primary key for Employee records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Employee_EmployeeID (EmployeeID)")>  _
	Public Property Id() As Integer
		Get
			Return Me._Id
		End Get
		Set
			' Equal values are ignored, so setting Id to its current value raises no events and
			' marks nothing as changed.
			If ((Me._Id = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Id = value
				Me.SendPropertyChanged("Id")
			End If
		End Set
	End Property
	
	<Column(Storage:="_NationalIDNumber", DbType:="nvarchar(15) NOT NULL", CanBeNull:=false),  _
	 Description("HumanResources.Employee.NationalIDNumber: Unique national identification number such as a social security number." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Employee_NationalIDNumber (NationalIDNumber)")>  _
	Public Property NationalIDNumber() As String
		Get
			Return Me._NationalIDNumber
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side; Nothing and an empty string
			' count as different, so moving between them does raise both events.
			If (String.Equals(Me._NationalIDNumber, value) = false) Then
				Me.SendPropertyChanging
				Me._NationalIDNumber = value
				Me.SendPropertyChanged("NationalIDNumber")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ContactID", DbType:="int NOT NULL"),  _
	 Description("HumanResources.Employee.ContactID: Identifies the employee in the Contact table. Foreign key to Contact.ContactID.")>  _
	Public Property ContactID() As Integer
		Get
			Return Me._ContactID
		End Get
		Set
			' The reference guard sits inside the inequality test, so re-assigning the current
			' ContactID never throws, even when Contact is loaded.
			If ((Me._ContactID = value)  _
						= false) Then
				' Once Contact has been loaded or assigned, changing the key directly would
				' contradict it, so the exception forces callers to change the relationship
				' through the Contact property instead.
				If Me._Contact.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._ContactID = value
				Me.SendPropertyChanged("ContactID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_LoginID", DbType:="nvarchar(256) NOT NULL", CanBeNull:=false),  _
	 Description("HumanResources.Employee.LoginID: Network login." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Employee_LoginID (LoginID)")>  _
	Public Property LoginID() As String
		Get
			Return Me._LoginID
		End Get
		Set
			If (String.Equals(Me._LoginID, value) = false) Then
				Me.SendPropertyChanging
				Me._LoginID = value
				Me.SendPropertyChanged("LoginID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ManagerID", DbType:="int"),  _
	 Description("HumanResources.Employee.ManagerID: Manager to whom the employee is assigned. Foreign Key to Employee.M" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_Employee_ManagerID (ManagerID)")>  _
	Public Property ManagerID() As System.Nullable(Of Integer)
		Get
			Return Me._ManagerID
		End Get
		Set
			' Nullable Equals treats two Nothing values as equal and Nothing versus a value as
			' different; for example, Nothing to 5 passes, while Nothing to Nothing is skipped.
			If (Me._ManagerID.Equals(value) = false) Then
				' Same rule as ContactID: after ParentEmployee has been loaded or assigned, the
				' manager must be changed through ParentEmployee, which rewrites this field
				' itself.
				If Me._ParentEmployee.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._ManagerID = value
				Me.SendPropertyChanged("ManagerID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Title", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
	 Description("HumanResources.Employee.Title: Work title such as Buyer or Sales Representative.")>  _
	Public Property Title() As String
		Get
			Return Me._Title
		End Get
		Set
			If (String.Equals(Me._Title, value) = false) Then
				Me.SendPropertyChanging
				Me._Title = value
				Me.SendPropertyChanged("Title")
			End If
		End Set
	End Property
	
	<Column(Storage:="_BirthDate", DbType:="datetime NOT NULL"),  _
	 Description("HumanResources.Employee.BirthDate: Date of birth.")>  _
	Public Property BirthDate() As Date
		Get
			Return Me._BirthDate
		End Get
		Set
			' The Date equality operator compares ticks only, so two values that differ solely in
			' their Kind count as equal and raise no events.
			If (Me._BirthDate = value)  _
						= false Then
				Me.SendPropertyChanging
				Me._BirthDate = value
				Me.SendPropertyChanged("BirthDate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_MaritalStatus", DbType:="nchar(1) NOT NULL"),  _
	 Description("HumanResources.Employee.MaritalStatus: M = Married, S = Single")>  _
	Public Property MaritalStatus() As Char
		Get
			Return Me._MaritalStatus
		End Get
		Set
			' Char maps the nchar(1) column, so exactly one character is stored.
			If ((Me._MaritalStatus = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._MaritalStatus = value
				Me.SendPropertyChanged("MaritalStatus")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Gender", DbType:="nchar(1) NOT NULL"),  _
	 Description("HumanResources.Employee.Gender: M = Male, F = Female")>  _
	Public Property Gender() As Char
		Get
			Return Me._Gender
		End Get
		Set
			If ((Me._Gender = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Gender = value
				Me.SendPropertyChanged("Gender")
			End If
		End Set
	End Property
	
	<Column(Storage:="_HireDate", DbType:="datetime NOT NULL"),  _
	 Description("HumanResources.Employee.HireDate: Employee hired on this date.")>  _
	Public Property HireDate() As Date
		Get
			Return Me._HireDate
		End Get
		Set
			If (Me._HireDate = value)  _
						= false Then
				Me.SendPropertyChanging
				Me._HireDate = value
				Me.SendPropertyChanged("HireDate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SalariedFlag", DbType:="bit NOT NULL"),  _
	 Description("HumanResources.Employee.SalariedFlag: Job classification. 0 = Hourly, not exempt from collective bargaining. 1 = Salaried, exempt from collective bargaining.")>  _
	Public Property SalariedFlag() As Boolean
		Get
			Return Me._SalariedFlag
		End Get
		Set
			If ((Me._SalariedFlag = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._SalariedFlag = value
				Me.SendPropertyChanged("SalariedFlag")
			End If
		End Set
	End Property
	
	<Column(Storage:="_VacationHours", DbType:="smallint NOT NULL"),  _
	 Description("HumanResources.Employee.VacationHours: Number of available vacation hours.")>  _
	Public Property VacationHours() As Short
		Get
			Return Me._VacationHours
		End Get
		Set
			' Short maps smallint, so values are limited to -32768 through 32767.
			If ((Me._VacationHours = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._VacationHours = value
				Me.SendPropertyChanged("VacationHours")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SickLeaveHours", DbType:="smallint NOT NULL"),  _
	 Description("HumanResources.Employee.SickLeaveHours: Number of available sick leave hours.")>  _
	Public Property SickLeaveHours() As Short
		Get
			Return Me._SickLeaveHours
		End Get
		Set
			If ((Me._SickLeaveHours = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._SickLeaveHours = value
				Me.SendPropertyChanged("SickLeaveHours")
			End If
		End Set
	End Property
	
	<Column(Storage:="_CurrentFlag", DbType:="bit NOT NULL"),  _
	 Description("HumanResources.Employee.CurrentFlag: 0 = Inactive, 1 = Active")>  _
	Public Property CurrentFlag() As Boolean
		Get
			Return Me._CurrentFlag
		End Get
		Set
			If ((Me._CurrentFlag = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CurrentFlag = value
				Me.SendPropertyChanged("CurrentFlag")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The rowguid is generated by the database, and AutoSync.Always reloads it after each insert
	''' and update, so a value set here is replaced by the stored one once changes are submitted.
	''' </summary>
	<Column(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),  _
	 Description("HumanResources.Employee.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to support a merge replication sample." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Employee_rowguid (rowguid)")>  _
	Public Property Rowguid() As System.Guid
		Get
			Return Me._Rowguid
		End Get
		Set
			If (Me._Rowguid = value)  _
						= false Then
				Me.SendPropertyChanging
				Me._Rowguid = value
				Me.SendPropertyChanged("Rowguid")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Database-generated and reloaded after every insert and update, so it reflects the server's
	''' value once changes have been submitted rather than anything assigned here.
	''' </summary>
	<Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
	 Description("HumanResources.Employee.ModifiedDate: Date and time the record was last updated.")>  _
	Public Property ModifiedDate() As Date
		Get
			Return Me._ModifiedDate
		End Get
		Set
			If (Me._ModifiedDate = value)  _
						= false Then
				Me.SendPropertyChanging
				Me._ModifiedDate = value
				Me.SendPropertyChanged("ModifiedDate")
			End If
		End Set
	End Property
	#End Region
	
	#Region "Mapped associations"
	''' <summary>
	''' Holds the PurchaseOrderHeader rows whose EmployeeID equals this Id. The setter uses Assign
	''' to replace the contents of the existing set rather than the set itself, which keeps the
	''' attach and detach callbacks wired.
	''' </summary>
	<Association(Name:="Employee_PurchaseOrderHeader", Storage:="_PurchaseOrderHeaders", ThisKey:="Id", OtherKey:="EmployeeID")>  _
	Public Property PurchaseOrderHeaders() As EntitySet(Of PurchaseOrderHeader)
		Get
			Return Me._PurchaseOrderHeaders
		End Get
		Set
			Me._PurchaseOrderHeaders.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Self-reference: holds the employees whose ManagerID equals this Id. It shares the
	''' association name Employee_Employee with ParentEmployee, which is the other end of the same
	''' link.
	''' </summary>
	<Association(Name:="Employee_Employee", Storage:="_ChildEmployees", ThisKey:="Id", OtherKey:="ManagerID")>  _
	Public Property ChildEmployees() As EntitySet(Of Employee)
		Get
			Return Me._ChildEmployees
		End Get
		Set
			Me._ChildEmployees.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' One-to-one on the shared Id, with IsForeignKey false, so this employee is the primary side
	''' and the setter has no key field to copy.
	''' </summary>
	<Association(Name:="Employee_SalesPerson", Storage:="_SalesPerson", OtherKey:="Id", ThisKey:="Id", IsUnique:=true, IsForeignKey:=false)>  _
	Public Property SalesPerson() As SalesPerson
		Get
			Return Me._SalesPerson.Entity
		End Get
		Set
			Dim previousValue As SalesPerson = Me._SalesPerson.Entity
			' The second condition lets the first assignment run even when the value equals the
			' current one, including Nothing, so that the reference is marked as assigned.
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._SalesPerson.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' The old SalesPerson is detached first, so it no longer points at this employee
				' once the new one is attached.
				If (Not (previousValue) Is Nothing) Then
					Me._SalesPerson.Entity = Nothing
					previousValue.Employee = Nothing
				End If
				Me._SalesPerson.Entity = value
				If (Not (value) Is Nothing) Then
					value.Employee = Me
				End If
				Me.SendPropertyChanged("SalesPerson")
			End If
		End Set
	End Property
	
	<Association(Name:="Employee_EmployeeAddress", Storage:="_EmployeeAddresses", ThisKey:="Id", OtherKey:="EmployeeID")>  _
	Public Property EmployeeAddresses() As EntitySet(Of EmployeeAddress)
		Get
			Return Me._EmployeeAddresses
		End Get
		Set
			Me._EmployeeAddresses.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Employee_EmployeeDepartmentHistory", Storage:="_EmployeeDepartmentHistories", ThisKey:="Id", OtherKey:="EmployeeID")>  _
	Public Property EmployeeDepartmentHistories() As EntitySet(Of EmployeeDepartmentHistory)
		Get
			Return Me._EmployeeDepartmentHistories
		End Get
		Set
			Me._EmployeeDepartmentHistories.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Employee_EmployeePayHistory", Storage:="_EmployeePayHistories", ThisKey:="Id", OtherKey:="EmployeeID")>  _
	Public Property EmployeePayHistories() As EntitySet(Of EmployeePayHistory)
		Get
			Return Me._EmployeePayHistories
		End Get
		Set
			Me._EmployeePayHistories.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Employee_JobCandidate", Storage:="_JobCandidates", ThisKey:="Id", OtherKey:="EmployeeID")>  _
	Public Property JobCandidates() As EntitySet(Of JobCandidate)
		Get
			Return Me._JobCandidates
		End Get
		Set
			Me._JobCandidates.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Employee_Employee", Storage:="_ParentEmployee", ThisKey:="ManagerID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property ParentEmployee() As Employee
		Get
			Return Me._ParentEmployee.Entity
		End Get
		Set
			' Also reached re-entrantly from attach_ChildEmployees and detach_ChildEmployees when
			' another employee's ChildEmployees set changes.
			Dim previousValue As Employee = Me._ParentEmployee.Entity
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._ParentEmployee.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' Clearing the reference before calling Remove matters: Remove triggers
				' detach_ChildEmployees on the old manager, which sets this ParentEmployee to
				' Nothing. At that point previousValue is Nothing and the reference counts as
				' assigned, so the nested call does nothing instead of recursing.
				If (Not (previousValue) Is Nothing) Then
					Me._ParentEmployee.Entity = Nothing
					previousValue.ChildEmployees.Remove(Me)
				End If
				Me._ParentEmployee.Entity = value
				If (Not (value) Is Nothing) Then
					' Add triggers attach_ChildEmployees on the new manager, which sets this
					' ParentEmployee back to value. That nested call finds the same entity already
					' assigned and returns at once.
					value.ChildEmployees.Add(Me)
					' The key is copied at this moment, so a manager that has not yet been
					' inserted contributes its current Id (0 until the database assigns one).
					Me._ManagerID = value.Id
				Else
					' Removing the manager sets ManagerID to Nothing, which maps to a NULL column.
					Me._ManagerID = New System.Nullable(Of Integer)
				End If
				Me.SendPropertyChanged("ParentEmployee")
			End If
		End Set
	End Property
	
	<Association(Name:="Contact_Employee", Storage:="_Contact", ThisKey:="ContactID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property Contact() As Contact
		Get
			Return Me._Contact.Entity
		End Get
		Set
			Dim previousValue As Contact = Me._Contact.Entity
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._Contact.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Contact.Entity = Nothing
					' As with ParentEmployee, the reference is cleared before the Contact's
					' Employees set is told, so any callback into this setter sees Nothing as the
					' previous value.
					previousValue.Employees.Remove(Me)
				End If
				Me._Contact.Entity = value
				If (Not (value) Is Nothing) Then
					value.Employees.Add(Me)
					Me._ContactID = value.Id
				Else
					' ContactID is not nullable, so losing the Contact leaves it at 0 rather than
					' Nothing.
					Me._ContactID = 0
				End If
				Me.SendPropertyChanged("Contact")
			End If
		End Set
	End Property
	#End Region
	
	#Region "INotifyPropertyChanging"
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
	''' <summary>
	''' PropertyChangingEvent is the hidden backing field that Visual Basic declares for the event;
	''' checking it skips raising when nobody is listening. The method is Overridable, so a derived
	''' class can change how notifications are raised.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	#End Region
	
	#Region "INotifyPropertyChanged"
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
	''' <summary>
	''' Unlike the changing notification, each call allocates new event arguments that carry the
	''' actual property name.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	#End Region
	
	''' <summary>
	''' EntitySet calls this when a header is added to PurchaseOrderHeaders; the employee first
	''' announces a change, then points the header back at itself. The other attach and detach
	''' callbacks follow the same pattern.
	''' </summary>
	Private Sub attach_PurchaseOrderHeaders(ByVal entity As PurchaseOrderHeader)
		Me.SendPropertyChanging
		entity.Employee = Me
	End Sub
	
	Private Sub detach_PurchaseOrderHeaders(ByVal entity As PurchaseOrderHeader)
		Me.SendPropertyChanging
		entity.Employee = Nothing
	End Sub
	
	''' <summary>
	''' Called when an employee is added to ChildEmployees; setting its ParentEmployee also sets
	''' that employee's ManagerID to this Id.
	''' </summary>
	Private Sub attach_ChildEmployees(ByVal entity As Employee)
		Me.SendPropertyChanging
		entity.ParentEmployee = Me
	End Sub
	
	''' <summary>
	''' Clearing ParentEmployee also sets the removed employee's ManagerID to Nothing.
	''' </summary>
	Private Sub detach_ChildEmployees(ByVal entity As Employee)
		Me.SendPropertyChanging
		entity.ParentEmployee = Nothing
	End Sub
	
	Private Sub attach_EmployeeAddresses(ByVal entity As EmployeeAddress)
		Me.SendPropertyChanging
		entity.Employee = Me
	End Sub
	
	Private Sub detach_EmployeeAddresses(ByVal entity As EmployeeAddress)
		Me.SendPropertyChanging
		entity.Employee = Nothing
	End Sub
	
	Private Sub attach_EmployeeDepartmentHistories(ByVal entity As EmployeeDepartmentHistory)
		Me.SendPropertyChanging
		entity.Employee = Me
	End Sub
	
	Private Sub detach_EmployeeDepartmentHistories(ByVal entity As EmployeeDepartmentHistory)
		Me.SendPropertyChanging
		entity.Employee = Nothing
	End Sub
	
	Private Sub attach_EmployeePayHistories(ByVal entity As EmployeePayHistory)
		Me.SendPropertyChanging
		entity.Employee = Me
	End Sub
	
	Private Sub detach_EmployeePayHistories(ByVal entity As EmployeePayHistory)
		Me.SendPropertyChanging
		entity.Employee = Nothing
	End Sub
	
	Private Sub attach_JobCandidates(ByVal entity As JobCandidate)
		Me.SendPropertyChanging
		entity.Employee = Me
	End Sub
	
	''' <summary>
	''' Mirrors attach_JobCandidates: the candidate's Employee reference is cleared once it leaves
	''' this set.
	''' </summary>
	Private Sub detach_JobCandidates(ByVal entity As JobCandidate)
		Me.SendPropertyChanging
		entity.Employee = Nothing
	End Sub
End Class
