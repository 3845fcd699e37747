
<Global.System.ComponentModel.Description("Sales.SalesTaxRate: Tax rate lookup table."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_SalesTaxRate_SalesTaxRateID (SalesTaxRateID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_SalesTaxRate_rowguid (rowguid); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_SalesTaxRate_StateProvinceID_TaxType (StateProvinceID, TaxType)"),  _
 Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.SalesTaxRate")>  _
Public Class SalesTaxRate
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _Id As Integer
	
	Private _StateProvinceID As Integer
	
	Private _TaxType As Byte
	
	Private _TaxRate As Decimal
	
	Private _Name As String
	
	Private _Rowguid As System.Guid
	
	Private _ModifiedDate As Date
	
	Private _StateProvince As System.Data.Linq.EntityRef(Of StateProvince)
	
	Public Sub New()
		MyBase.New
		Me._StateProvince = New System.Data.Linq.EntityRef(Of StateProvince)
	End Sub
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.SalesTaxRateID: Primary key for SalesTaxRate records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_SalesTaxRate_SalesTaxRateID (SalesTaxRateID)"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="SalesTaxRateID", Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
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
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.StateProvinceID: State, province, or country/region the sales tax applies to."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_SalesTaxRate_StateProvinceID_TaxType (StateProvinceID, TaxType)"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StateProvinceID", DbType:="int NOT NULL")>  _
	Public Property StateProvinceID() As Integer
		Get
			Return Me._StateProvinceID
		End Get
		Set
			If ((Me._StateProvinceID = value)  _
						= false) Then
				If Me._StateProvince.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._StateProvinceID = value
				Me.SendPropertyChanged("StateProvinceID")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.TaxType: 1 = Tax applied to retail transactions, 2 = Tax applied to wholesale transactions, 3 = Tax applied to all sales (retail and wholesale) transactions."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_SalesTaxRate_StateProvinceID_TaxType (StateProvinceID, TaxType)"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaxType", DbType:="tinyint NOT NULL")>  _
	Public Property TaxType() As Byte
		Get
			Return Me._TaxType
		End Get
		Set
			If ((Me._TaxType = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._TaxType = value
				Me.SendPropertyChanged("TaxType")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.TaxRate: Tax rate amount."),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaxRate", DbType:="smallmoney NOT NULL")>  _
	Public Property TaxRate() As Decimal
		Get
			Return Me._TaxRate
		End Get
		Set
			If ((Me._TaxRate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._TaxRate = value
				Me.SendPropertyChanged("TaxRate")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.Name: Tax rate description."),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to support a merge replication sample."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_SalesTaxRate_rowguid (rowguid)"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true)>  _
	Public Property Rowguid() As System.Guid
		Get
			Return Me._Rowguid
		End Get
		Set
			If ((Me._Rowguid = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Rowguid = value
				Me.SendPropertyChanged("Rowguid")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.ModifiedDate: Date and time the record was last updated."),  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="StateProvince_SalesTaxRate", Storage:="_StateProvince", ThisKey:="StateProvinceID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property StateProvince() As StateProvince
		Get
			Return Me._StateProvince.Entity
		End Get
		Set
			Dim previousValue As StateProvince = Me._StateProvince.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._StateProvince.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._StateProvince.Entity = Nothing
					previousValue.SalesTaxRates.Remove(Me)
				End If
				Me._StateProvince.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.SalesTaxRates.Add(Me)
					Me._StateProvinceID = value.Id
				Else
					Me._StateProvinceID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("StateProvince")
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

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="HumanResources.vEmployee"),  _
 Global.System.ComponentModel.Description("HumanResources.vEmployee: Employee names and addresses.")>  _
Public Class vEmployee
	
	Private _EmployeeID As Integer
	
	Private _Title As String
	
	Private _FirstName As String
	
	Private _MiddleName As String
	
	Private _LastName As String
	
	Private _Suffix As String
	
	Private _JobTitle As String
	
	Private _Phone As String
	
	Private _EmailAddress As String
	
	Private _EmailPromotion As Integer
	
	Private _AddressLine1 As String
	
	Private _AddressLine2 As String
	
	Private _City As String
	
	Private _StateProvinceName As String
	
	Private _PostalCode As String
	
	Private _CountryRegionName As String
	
	Private _AdditionalContactInfo As System.Xml.Linq.XElement
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.EmployeeID"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmployeeID", DbType:="int NOT NULL")>  _
	Public Property EmployeeID() As Integer
		Get
			Return Me._EmployeeID
		End Get
		Set
			If ((Me._EmployeeID = value)  _
						= false) Then
				Me._EmployeeID = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.Title"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Title", DbType:="nvarchar(8)")>  _
	Public Property Title() As String
		Get
			Return Me._Title
		End Get
		Set
			If (String.Equals(Me._Title, value) = false) Then
				Me._Title = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.FirstName"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FirstName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property FirstName() As String
		Get
			Return Me._FirstName
		End Get
		Set
			If (String.Equals(Me._FirstName, value) = false) Then
				Me._FirstName = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.MiddleName"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MiddleName", DbType:="nvarchar(50)")>  _
	Public Property MiddleName() As String
		Get
			Return Me._MiddleName
		End Get
		Set
			If (String.Equals(Me._MiddleName, value) = false) Then
				Me._MiddleName = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.LastName"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property LastName() As String
		Get
			Return Me._LastName
		End Get
		Set
			If (String.Equals(Me._LastName, value) = false) Then
				Me._LastName = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.Suffix"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Suffix", DbType:="nvarchar(10)")>  _
	Public Property Suffix() As String
		Get
			Return Me._Suffix
		End Get
		Set
			If (String.Equals(Me._Suffix, value) = false) Then
				Me._Suffix = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.JobTitle"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_JobTitle", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property JobTitle() As String
		Get
			Return Me._JobTitle
		End Get
		Set
			If (String.Equals(Me._JobTitle, value) = false) Then
				Me._JobTitle = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.Phone"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Phone", DbType:="nvarchar(25)")>  _
	Public Property Phone() As String
		Get
			Return Me._Phone
		End Get
		Set
			If (String.Equals(Me._Phone, value) = false) Then
				Me._Phone = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.EmailAddress"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmailAddress", DbType:="nvarchar(50)")>  _
	Public Property EmailAddress() As String
		Get
			Return Me._EmailAddress
		End Get
		Set
			If (String.Equals(Me._EmailAddress, value) = false) Then
				Me._EmailAddress = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.EmailPromotion"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmailPromotion", DbType:="int NOT NULL")>  _
	Public Property EmailPromotion() As Integer
		Get
			Return Me._EmailPromotion
		End Get
		Set
			If ((Me._EmailPromotion = value)  _
						= false) Then
				Me._EmailPromotion = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.AddressLine1"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AddressLine1", DbType:="nvarchar(60) NOT NULL", CanBeNull:=false)>  _
	Public Property AddressLine1() As String
		Get
			Return Me._AddressLine1
		End Get
		Set
			If (String.Equals(Me._AddressLine1, value) = false) Then
				Me._AddressLine1 = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.AddressLine2"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AddressLine2", DbType:="nvarchar(60)")>  _
	Public Property AddressLine2() As String
		Get
			Return Me._AddressLine2
		End Get
		Set
			If (String.Equals(Me._AddressLine2, value) = false) Then
				Me._AddressLine2 = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.City"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_City", DbType:="nvarchar(30) NOT NULL", CanBeNull:=false)>  _
	Public Property City() As String
		Get
			Return Me._City
		End Get
		Set
			If (String.Equals(Me._City, value) = false) Then
				Me._City = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.StateProvinceName"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StateProvinceName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property StateProvinceName() As String
		Get
			Return Me._StateProvinceName
		End Get
		Set
			If (String.Equals(Me._StateProvinceName, value) = false) Then
				Me._StateProvinceName = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.PostalCode"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PostalCode", DbType:="nvarchar(15) NOT NULL", CanBeNull:=false)>  _
	Public Property PostalCode() As String
		Get
			Return Me._PostalCode
		End Get
		Set
			If (String.Equals(Me._PostalCode, value) = false) Then
				Me._PostalCode = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.CountryRegionName"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CountryRegionName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property CountryRegionName() As String
		Get
			Return Me._CountryRegionName
		End Get
		Set
			If (String.Equals(Me._CountryRegionName, value) = false) Then
				Me._CountryRegionName = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployee.AdditionalContactInfo"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AdditionalContactInfo", DbType:="xml", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property AdditionalContactInfo() As System.Xml.Linq.XElement
		Get
			Return Me._AdditionalContactInfo
		End Get
		Set
			If (Object.Equals(Me._AdditionalContactInfo, value) = false) Then
				Me._AdditionalContactInfo = value
			End If
		End Set
	End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="HumanResources.vEmployeeDepartment"),  _
 Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment: Returns employee name, title, and current "& _ 
	"department.")>  _
Public Class vEmployeeDepartment
	
	Private _EmployeeID As Integer
	
	Private _Title As String
	
	Private _FirstName As String
	
	Private _MiddleName As String
	
	Private _LastName As String
	
	Private _Suffix As String
	
	Private _JobTitle As String
	
	Private _Department As String
	
	Private _GroupName As String
	
	Private _StartDate As Date
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment.EmployeeID"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmployeeID", DbType:="int NOT NULL")>  _
	Public Property EmployeeID() As Integer
		Get
			Return Me._EmployeeID
		End Get
		Set
			If ((Me._EmployeeID = value)  _
						= false) Then
				Me._EmployeeID = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment.Title"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Title", DbType:="nvarchar(8)")>  _
	Public Property Title() As String
		Get
			Return Me._Title
		End Get
		Set
			If (String.Equals(Me._Title, value) = false) Then
				Me._Title = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment.FirstName"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FirstName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property FirstName() As String
		Get
			Return Me._FirstName
		End Get
		Set
			If (String.Equals(Me._FirstName, value) = false) Then
				Me._FirstName = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment.MiddleName"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MiddleName", DbType:="nvarchar(50)")>  _
	Public Property MiddleName() As String
		Get
			Return Me._MiddleName
		End Get
		Set
			If (String.Equals(Me._MiddleName, value) = false) Then
				Me._MiddleName = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment.LastName"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property LastName() As String
		Get
			Return Me._LastName
		End Get
		Set
			If (String.Equals(Me._LastName, value) = false) Then
				Me._LastName = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment.Suffix"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Suffix", DbType:="nvarchar(10)")>  _
	Public Property Suffix() As String
		Get
			Return Me._Suffix
		End Get
		Set
			If (String.Equals(Me._Suffix, value) = false) Then
				Me._Suffix = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment.JobTitle"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_JobTitle", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property JobTitle() As String
		Get
			Return Me._JobTitle
		End Get
		Set
			If (String.Equals(Me._JobTitle, value) = false) Then
				Me._JobTitle = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment.Department"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Department", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property Department() As String
		Get
			Return Me._Department
		End Get
		Set
			If (String.Equals(Me._Department, value) = false) Then
				Me._Department = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment.GroupName"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GroupName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property GroupName() As String
		Get
			Return Me._GroupName
		End Get
		Set
			If (String.Equals(Me._GroupName, value) = false) Then
				Me._GroupName = value
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("HumanResources.vEmployeeDepartment.StartDate"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StartDate", DbType:="datetime NOT NULL")>  _
	Public Property StartDate() As Date
		Get
			Return Me._StartDate
		End Get
		Set
			If ((Me._StartDate = value)  _
						= false) Then
				Me._StartDate = value
			End If
		End Set
	End Property
End Class
