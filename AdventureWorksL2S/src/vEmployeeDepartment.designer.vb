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
