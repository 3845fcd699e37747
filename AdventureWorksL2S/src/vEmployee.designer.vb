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
