Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Reflection
Imports Garbelio.LinqToSQL.Profiler



<global.System.Data.Linq.Mapping.DatabaseAttribute(Name:="AdventureWorks")>  _
Public Class AdventureWorksDataContext
	Inherits System.Data.Linq.DataContext

       Private _profiler As Garbelio.LinqToSQL.Profiler.QueryProfiler = Nothing
	
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New System.Data.Linq.Mapping.AttributeMappingSource
	
	Public Sub New()
		MyBase.New(My.MySettings.Default.AdventureWorksConnectionString, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As String)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public ReadOnly Property Stores() As System.Data.Linq.Table(Of Store)
		Get
			Return Me.GetTable(Of Store)
		End Get
	End Property
	
	Public ReadOnly Property ProductPhotos() As System.Data.Linq.Table(Of ProductPhoto)
		Get
			Return Me.GetTable(Of ProductPhoto)
		End Get
	End Property
	
	Public ReadOnly Property ProductProductPhotos() As System.Data.Linq.Table(Of ProductProductPhoto)
		Get
			Return Me.GetTable(Of ProductProductPhoto)
		End Get
	End Property
	
	Public ReadOnly Property StoreContacts() As System.Data.Linq.Table(Of StoreContact)
		Get
			Return Me.GetTable(Of StoreContact)
		End Get
	End Property
	
	Public ReadOnly Property Addresses() As System.Data.Linq.Table(Of Address)
		Get
			Return Me.GetTable(Of Address)
		End Get
	End Property
	
	Public ReadOnly Property ProductReviews() As System.Data.Linq.Table(Of ProductReview)
		Get
			Return Me.GetTable(Of ProductReview)
		End Get
	End Property
	
	Public ReadOnly Property TransactionHistories() As System.Data.Linq.Table(Of TransactionHistory)
		Get
			Return Me.GetTable(Of TransactionHistory)
		End Get
	End Property
	
	Public ReadOnly Property AddressTypes() As System.Data.Linq.Table(Of AddressType)
		Get
			Return Me.GetTable(Of AddressType)
		End Get
	End Property
	
	Public ReadOnly Property ProductSubcategories() As System.Data.Linq.Table(Of ProductSubcategory)
		Get
			Return Me.GetTable(Of ProductSubcategory)
		End Get
	End Property
	
	Public ReadOnly Property AWBuildVersions() As System.Data.Linq.Table(Of AWBuildVersion)
		Get
			Return Me.GetTable(Of AWBuildVersion)
		End Get
	End Property
	
	Public ReadOnly Property TransactionHistoryArchives() As System.Data.Linq.Table(Of TransactionHistoryArchive)
		Get
			Return Me.GetTable(Of TransactionHistoryArchive)
		End Get
	End Property
	
	Public ReadOnly Property ProductVendors() As System.Data.Linq.Table(Of ProductVendor)
		Get
			Return Me.GetTable(Of ProductVendor)
		End Get
	End Property
	
	Public ReadOnly Property BillOfMaterials() As System.Data.Linq.Table(Of BillOfMaterial)
		Get
			Return Me.GetTable(Of BillOfMaterial)
		End Get
	End Property
	
	Public ReadOnly Property UnitMeasures() As System.Data.Linq.Table(Of UnitMeasure)
		Get
			Return Me.GetTable(Of UnitMeasure)
		End Get
	End Property
	
	Public ReadOnly Property Vendors() As System.Data.Linq.Table(Of Vendor)
		Get
			Return Me.GetTable(Of Vendor)
		End Get
	End Property
	
	Public ReadOnly Property PurchaseOrderDetails() As System.Data.Linq.Table(Of PurchaseOrderDetail)
		Get
			Return Me.GetTable(Of PurchaseOrderDetail)
		End Get
	End Property
	
	Public ReadOnly Property Contacts() As System.Data.Linq.Table(Of Contact)
		Get
			Return Me.GetTable(Of Contact)
		End Get
	End Property
	
	Public ReadOnly Property VendorAddresses() As System.Data.Linq.Table(Of VendorAddress)
		Get
			Return Me.GetTable(Of VendorAddress)
		End Get
	End Property
	
	Public ReadOnly Property VendorContacts() As System.Data.Linq.Table(Of VendorContact)
		Get
			Return Me.GetTable(Of VendorContact)
		End Get
	End Property
	
	Public ReadOnly Property PurchaseOrderHeaders() As System.Data.Linq.Table(Of PurchaseOrderHeader)
		Get
			Return Me.GetTable(Of PurchaseOrderHeader)
		End Get
	End Property
	
	Public ReadOnly Property ContactCreditCards() As System.Data.Linq.Table(Of ContactCreditCard)
		Get
			Return Me.GetTable(Of ContactCreditCard)
		End Get
	End Property
	
	Public ReadOnly Property WorkOrders() As System.Data.Linq.Table(Of WorkOrder)
		Get
			Return Me.GetTable(Of WorkOrder)
		End Get
	End Property
	
	Public ReadOnly Property ContactTypes() As System.Data.Linq.Table(Of ContactType)
		Get
			Return Me.GetTable(Of ContactType)
		End Get
	End Property
	
	Public ReadOnly Property CountryRegionCurrencies() As System.Data.Linq.Table(Of CountryRegionCurrency)
		Get
			Return Me.GetTable(Of CountryRegionCurrency)
		End Get
	End Property
	
	Public ReadOnly Property WorkOrderRoutings() As System.Data.Linq.Table(Of WorkOrderRouting)
		Get
			Return Me.GetTable(Of WorkOrderRouting)
		End Get
	End Property
	
	Public ReadOnly Property CountryRegions() As System.Data.Linq.Table(Of CountryRegion)
		Get
			Return Me.GetTable(Of CountryRegion)
		End Get
	End Property
	
	Public ReadOnly Property CreditCards() As System.Data.Linq.Table(Of CreditCard)
		Get
			Return Me.GetTable(Of CreditCard)
		End Get
	End Property
	
	Public ReadOnly Property Cultures() As System.Data.Linq.Table(Of Culture)
		Get
			Return Me.GetTable(Of Culture)
		End Get
	End Property
	
	Public ReadOnly Property Currencies() As System.Data.Linq.Table(Of Currency)
		Get
			Return Me.GetTable(Of Currency)
		End Get
	End Property
	
	Public ReadOnly Property SalesOrderDetails() As System.Data.Linq.Table(Of SalesOrderDetail)
		Get
			Return Me.GetTable(Of SalesOrderDetail)
		End Get
	End Property
	
	Public ReadOnly Property CurrencyRates() As System.Data.Linq.Table(Of CurrencyRate)
		Get
			Return Me.GetTable(Of CurrencyRate)
		End Get
	End Property
	
	Public ReadOnly Property Customers() As System.Data.Linq.Table(Of Customer)
		Get
			Return Me.GetTable(Of Customer)
		End Get
	End Property
	
	Public ReadOnly Property SalesOrderHeaders() As System.Data.Linq.Table(Of SalesOrderHeader)
		Get
			Return Me.GetTable(Of SalesOrderHeader)
		End Get
	End Property
	
	Public ReadOnly Property CustomerAddresses() As System.Data.Linq.Table(Of CustomerAddress)
		Get
			Return Me.GetTable(Of CustomerAddress)
		End Get
	End Property
	
	Public ReadOnly Property Departments() As System.Data.Linq.Table(Of Department)
		Get
			Return Me.GetTable(Of Department)
		End Get
	End Property
	
	Public ReadOnly Property Documents() As System.Data.Linq.Table(Of Document)
		Get
			Return Me.GetTable(Of Document)
		End Get
	End Property
	
	Public ReadOnly Property Employees() As System.Data.Linq.Table(Of Employee)
		Get
			Return Me.GetTable(Of Employee)
		End Get
	End Property
	
	Public ReadOnly Property SalesOrderHeaderSalesReasons() As System.Data.Linq.Table(Of SalesOrderHeaderSalesReason)
		Get
			Return Me.GetTable(Of SalesOrderHeaderSalesReason)
		End Get
	End Property
	
	Public ReadOnly Property SalesPersons() As System.Data.Linq.Table(Of SalesPerson)
		Get
			Return Me.GetTable(Of SalesPerson)
		End Get
	End Property
	
	Public ReadOnly Property EmployeeAddresses() As System.Data.Linq.Table(Of EmployeeAddress)
		Get
			Return Me.GetTable(Of EmployeeAddress)
		End Get
	End Property
	
	Public ReadOnly Property EmployeeDepartmentHistories() As System.Data.Linq.Table(Of EmployeeDepartmentHistory)
		Get
			Return Me.GetTable(Of EmployeeDepartmentHistory)
		End Get
	End Property
	
	Public ReadOnly Property EmployeePayHistories() As System.Data.Linq.Table(Of EmployeePayHistory)
		Get
			Return Me.GetTable(Of EmployeePayHistory)
		End Get
	End Property
	
	Public ReadOnly Property SalesPersonQuotaHistories() As System.Data.Linq.Table(Of SalesPersonQuotaHistory)
		Get
			Return Me.GetTable(Of SalesPersonQuotaHistory)
		End Get
	End Property
	
	Public ReadOnly Property Illustrations() As System.Data.Linq.Table(Of Illustration)
		Get
			Return Me.GetTable(Of Illustration)
		End Get
	End Property
	
	Public ReadOnly Property SalesReasons() As System.Data.Linq.Table(Of SalesReason)
		Get
			Return Me.GetTable(Of SalesReason)
		End Get
	End Property
	
	Public ReadOnly Property Individuals() As System.Data.Linq.Table(Of Individual)
		Get
			Return Me.GetTable(Of Individual)
		End Get
	End Property
	
	Public ReadOnly Property vAdditionalContactInfos() As System.Data.Linq.Table(Of vAdditionalContactInfo)
		Get
			Return Me.GetTable(Of vAdditionalContactInfo)
		End Get
	End Property
	
	Public ReadOnly Property SalesTaxRates() As System.Data.Linq.Table(Of SalesTaxRate)
		Get
			Return Me.GetTable(Of SalesTaxRate)
		End Get
	End Property
	
	Public ReadOnly Property JobCandidates() As System.Data.Linq.Table(Of JobCandidate)
		Get
			Return Me.GetTable(Of JobCandidate)
		End Get
	End Property
	
	Public ReadOnly Property vEmployees() As System.Data.Linq.Table(Of vEmployee)
		Get
			Return Me.GetTable(Of vEmployee)
		End Get
	End Property
	
	Public ReadOnly Property vEmployeeDepartments() As System.Data.Linq.Table(Of vEmployeeDepartment)
		Get
			Return Me.GetTable(Of vEmployeeDepartment)
		End Get
	End Property
	
	Public ReadOnly Property Locations() As System.Data.Linq.Table(Of Location)
		Get
			Return Me.GetTable(Of Location)
		End Get
	End Property
	
	Public ReadOnly Property vEmployeeDepartmentHistories() As System.Data.Linq.Table(Of vEmployeeDepartmentHistory)
		Get
			Return Me.GetTable(Of vEmployeeDepartmentHistory)
		End Get
	End Property
	
	Public ReadOnly Property vIndividualCustomers() As System.Data.Linq.Table(Of vIndividualCustomer)
		Get
			Return Me.GetTable(Of vIndividualCustomer)
		End Get
	End Property
	
	Public ReadOnly Property vIndividualDemographics() As System.Data.Linq.Table(Of vIndividualDemographic)
		Get
			Return Me.GetTable(Of vIndividualDemographic)
		End Get
	End Property
	
	Public ReadOnly Property SalesTerritories() As System.Data.Linq.Table(Of SalesTerritory)
		Get
			Return Me.GetTable(Of SalesTerritory)
		End Get
	End Property
	
	Public ReadOnly Property vJobCandidates() As System.Data.Linq.Table(Of vJobCandidate)
		Get
			Return Me.GetTable(Of vJobCandidate)
		End Get
	End Property
	
	Public ReadOnly Property vJobCandidateEmployments() As System.Data.Linq.Table(Of vJobCandidateEmployment)
		Get
			Return Me.GetTable(Of vJobCandidateEmployment)
		End Get
	End Property
	
	Public ReadOnly Property vJobCandidateEducations() As System.Data.Linq.Table(Of vJobCandidateEducation)
		Get
			Return Me.GetTable(Of vJobCandidateEducation)
		End Get
	End Property
	
	Public ReadOnly Property Products() As System.Data.Linq.Table(Of Product)
		Get
			Return Me.GetTable(Of Product)
		End Get
	End Property
	
	Public ReadOnly Property vProductAndDescriptions() As System.Data.Linq.Table(Of vProductAndDescription)
		Get
			Return Me.GetTable(Of vProductAndDescription)
		End Get
	End Property
	
	Public ReadOnly Property vProductModelCatalogDescriptions() As System.Data.Linq.Table(Of vProductModelCatalogDescription)
		Get
			Return Me.GetTable(Of vProductModelCatalogDescription)
		End Get
	End Property
	
	Public ReadOnly Property vProductModelInstructions() As System.Data.Linq.Table(Of vProductModelInstruction)
		Get
			Return Me.GetTable(Of vProductModelInstruction)
		End Get
	End Property
	
	Public ReadOnly Property vSalesPersons() As System.Data.Linq.Table(Of vSalesPerson)
		Get
			Return Me.GetTable(Of vSalesPerson)
		End Get
	End Property
	
	Public ReadOnly Property vSalesPersonSalesByFiscalYears() As System.Data.Linq.Table(Of vSalesPersonSalesByFiscalYear)
		Get
			Return Me.GetTable(Of vSalesPersonSalesByFiscalYear)
		End Get
	End Property
	
	Public ReadOnly Property vStateProvinceCountryRegions() As System.Data.Linq.Table(Of vStateProvinceCountryRegion)
		Get
			Return Me.GetTable(Of vStateProvinceCountryRegion)
		End Get
	End Property
	
	Public ReadOnly Property vStoreWithDemographics() As System.Data.Linq.Table(Of vStoreWithDemographic)
		Get
			Return Me.GetTable(Of vStoreWithDemographic)
		End Get
	End Property
	
	Public ReadOnly Property vVendors() As System.Data.Linq.Table(Of vVendor)
		Get
			Return Me.GetTable(Of vVendor)
		End Get
	End Property
	
	Public ReadOnly Property SalesTerritoryHistories() As System.Data.Linq.Table(Of SalesTerritoryHistory)
		Get
			Return Me.GetTable(Of SalesTerritoryHistory)
		End Get
	End Property
	
	Public ReadOnly Property ScrapReasons() As System.Data.Linq.Table(Of ScrapReason)
		Get
			Return Me.GetTable(Of ScrapReason)
		End Get
	End Property
	
	Public ReadOnly Property Shifts() As System.Data.Linq.Table(Of Shift)
		Get
			Return Me.GetTable(Of Shift)
		End Get
	End Property
	
	Public ReadOnly Property ProductCategories() As System.Data.Linq.Table(Of ProductCategory)
		Get
			Return Me.GetTable(Of ProductCategory)
		End Get
	End Property
	
	Public ReadOnly Property ShipMethods() As System.Data.Linq.Table(Of ShipMethod)
		Get
			Return Me.GetTable(Of ShipMethod)
		End Get
	End Property
	
	Public ReadOnly Property ProductCostHistories() As System.Data.Linq.Table(Of ProductCostHistory)
		Get
			Return Me.GetTable(Of ProductCostHistory)
		End Get
	End Property
	
	Public ReadOnly Property ProductDescriptions() As System.Data.Linq.Table(Of ProductDescription)
		Get
			Return Me.GetTable(Of ProductDescription)
		End Get
	End Property
	
	Public ReadOnly Property ShoppingCartItems() As System.Data.Linq.Table(Of ShoppingCartItem)
		Get
			Return Me.GetTable(Of ShoppingCartItem)
		End Get
	End Property
	
	Public ReadOnly Property ProductDocuments() As System.Data.Linq.Table(Of ProductDocument)
		Get
			Return Me.GetTable(Of ProductDocument)
		End Get
	End Property
	
	Public ReadOnly Property ProductInventories() As System.Data.Linq.Table(Of ProductInventory)
		Get
			Return Me.GetTable(Of ProductInventory)
		End Get
	End Property
	
	Public ReadOnly Property SpecialOffers() As System.Data.Linq.Table(Of SpecialOffer)
		Get
			Return Me.GetTable(Of SpecialOffer)
		End Get
	End Property
	
	Public ReadOnly Property ProductListPriceHistories() As System.Data.Linq.Table(Of ProductListPriceHistory)
		Get
			Return Me.GetTable(Of ProductListPriceHistory)
		End Get
	End Property
	
	Public ReadOnly Property SpecialOfferProducts() As System.Data.Linq.Table(Of SpecialOfferProduct)
		Get
			Return Me.GetTable(Of SpecialOfferProduct)
		End Get
	End Property
	
	Public ReadOnly Property ProductModels() As System.Data.Linq.Table(Of ProductModel)
		Get
			Return Me.GetTable(Of ProductModel)
		End Get
	End Property
	
	Public ReadOnly Property StateProvinces() As System.Data.Linq.Table(Of StateProvince)
		Get
			Return Me.GetTable(Of StateProvince)
		End Get
	End Property
	
	Public ReadOnly Property ProductModelIllustrations() As System.Data.Linq.Table(Of ProductModelIllustration)
		Get
			Return Me.GetTable(Of ProductModelIllustration)
		End Get
	End Property
	
	Public ReadOnly Property DatabaseLogs() As System.Data.Linq.Table(Of DatabaseLog)
		Get
			Return Me.GetTable(Of DatabaseLog)
		End Get
	End Property
	
	Public ReadOnly Property ProductModelProductDescriptionCultures() As System.Data.Linq.Table(Of ProductModelProductDescriptionCulture)
		Get
			Return Me.GetTable(Of ProductModelProductDescriptionCulture)
		End Get
	End Property
	
	Public ReadOnly Property ErrorLogs() As System.Data.Linq.Table(Of ErrorLog)
		Get
			Return Me.GetTable(Of ErrorLog)
		End Get
	End Property
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnGetAccountingEndDate", IsComposable:=true)>  _
	Public Function GetAccountingEndDate() As System.Nullable(Of Date)
		Return CType(Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo)).ReturnValue,System.Nullable(Of Date))
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnGetAccountingStartDate", IsComposable:=true)>  _
	Public Function GetAccountingStartDate() As System.Nullable(Of Date)
		Return CType(Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo)).ReturnValue,System.Nullable(Of Date))
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnGetDocumentStatusText", IsComposable:=true)>  _
	Public Function GetDocumentStatusText(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="tinyint")> ByVal Status As System.Nullable(Of Byte)) As String
		Return CType(Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), Status).ReturnValue,String)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnGetProductDealerPrice", IsComposable:=true)>  _
	Public Function GetProductDealerPrice(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal ProductID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="datetime")> ByVal OrderDate As System.Nullable(Of Date)) As System.Nullable(Of Decimal)
		Return CType(Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), ProductID, OrderDate).ReturnValue,System.Nullable(Of Decimal))
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnGetProductListPrice", IsComposable:=true)>  _
	Public Function GetProductListPrice(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal ProductID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="datetime")> ByVal OrderDate As System.Nullable(Of Date)) As System.Nullable(Of Decimal)
		Return CType(Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), ProductID, OrderDate).ReturnValue,System.Nullable(Of Decimal))
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnGetProductStandardCost", IsComposable:=true)>  _
	Public Function GetProductStandardCost(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal ProductID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="datetime")> ByVal OrderDate As System.Nullable(Of Date)) As System.Nullable(Of Decimal)
		Return CType(Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), ProductID, OrderDate).ReturnValue,System.Nullable(Of Decimal))
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnGetPurchaseOrderStatusText", IsComposable:=true)>  _
	Public Function GetPurchaseOrderStatusText(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="tinyint")> ByVal Status As System.Nullable(Of Byte)) As String
		Return CType(Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), Status).ReturnValue,String)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnGetSalesOrderStatusText", IsComposable:=true)>  _
	Public Function GetSalesOrderStatusText(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="tinyint")> ByVal Status As System.Nullable(Of Byte)) As String
		Return CType(Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), Status).ReturnValue,String)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnGetStock", IsComposable:=true)>  _
	Public Function GetStock(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal ProductID As System.Nullable(Of Integer)) As System.Nullable(Of Integer)
		Return CType(Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), ProductID).ReturnValue,System.Nullable(Of Integer))
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnLeadingZeros", IsComposable:=true)>  _
	Public Function LeadingZeros(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal Value As System.Nullable(Of Integer)) As String
		Return CType(Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), Value).ReturnValue,String)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.uspGetBillOfMaterials")>  _
	Public Function GetBillOfMaterials(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal StartProductID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="datetime")> ByVal CheckDate As System.Nullable(Of Date)) As ISingleResult(Of GetBillOfMaterialsResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), StartProductID, CheckDate)
		Return CType(result.ReturnValue,ISingleResult(Of GetBillOfMaterialsResult))
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.uspGetEmployeeManagers")>  _
	Public Function GetEmployeeManagers(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal EmployeeID As System.Nullable(Of Integer)) As ISingleResult(Of GetEmployeeManagersResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), EmployeeID)
		Return CType(result.ReturnValue,ISingleResult(Of GetEmployeeManagersResult))
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.uspGetManagerEmployees")>  _
	Public Function GetManagerEmployees(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal ManagerID As System.Nullable(Of Integer)) As ISingleResult(Of GetManagerEmployeesResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), ManagerID)
		Return CType(result.ReturnValue,ISingleResult(Of GetManagerEmployeesResult))
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.uspGetWhereUsedProductID")>  _
	Public Function GetWhereUsedProductID(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal StartProductID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="datetime")> ByVal CheckDate As System.Nullable(Of Date)) As ISingleResult(Of GetWhereUsedProductIDResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), StartProductID, CheckDate)
		Return CType(result.ReturnValue,ISingleResult(Of GetWhereUsedProductIDResult))
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.uspLogError")>  _
	Public Function LogError(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByRef ErrorLogID As System.Nullable(Of Integer)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), ErrorLogID)
		ErrorLogID = CType(result.GetParameterValue(0),System.Nullable(Of Integer))
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.uspPrintError")>  _
	Public Function PrintError() As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo))
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="HumanResources.uspUpdateEmployeeHireInfo")>  _
	Public Function UpdateEmployeeHireInfo(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal EmployeeID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="nvarchar(50)")> ByVal Title As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="datetime")> ByVal HireDate As System.Nullable(Of Date), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="datetime")> ByVal RateChangeDate As System.Nullable(Of Date), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="money")> ByVal Rate As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="tinyint")> ByVal PayFrequency As System.Nullable(Of Byte), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="bit")> ByVal CurrentFlag As System.Nullable(Of Boolean)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), EmployeeID, Title, HireDate, RateChangeDate, Rate, PayFrequency, CurrentFlag)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="HumanResources.uspUpdateEmployeeLogin")>  _
	Public Function UpdateEmployeeLogin(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal EmployeeID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal ManagerID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="nvarchar(256)")> ByVal LoginID As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="nvarchar(50)")> ByVal Title As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="datetime")> ByVal HireDate As System.Nullable(Of Date), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="bit")> ByVal CurrentFlag As System.Nullable(Of Boolean)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), EmployeeID, ManagerID, LoginID, Title, HireDate, CurrentFlag)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="HumanResources.uspUpdateEmployeePersonalInfo")>  _
	Public Function UpdateEmployeePersonalInfo(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal EmployeeID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="nvarchar(15)")> ByVal NationalIDNumber As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="datetime")> ByVal BirthDate As System.Nullable(Of Date), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="nchar(1)")> ByVal MaritalStatus As System.Nullable(Of Char), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="nchar(1)")> ByVal Gender As System.Nullable(Of Char)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), EmployeeID, NationalIDNumber, BirthDate, MaritalStatus, Gender)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.ufnGetContactInformation", IsComposable:=true)>  _
	Public Function GetContactInformation(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="int")> ByVal ContactID As System.Nullable(Of Integer)) As IQueryable(Of GetContactInformationResult)
		Return Me.CreateMethodCallQuery(Of GetContactInformationResult)(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), ContactID)
	End Function
   Public Sub New(ByVal enableProfiling As Boolean)
     MyClass.New(enableProfiling, True)
   End Sub

   Public Sub New(ByVal enableProfiling As Boolean, ByVal disconnect As Boolean)
     MyClass.New()
     If disconnect Then DeferredLoadingEnabled = False
     If enableProfiling Then
       Dim profilerSampleSavePath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "L2SProfiler\Samples")

       _profiler = Me.BeginProfiling(profilerSampleSavePath, Nothing, Garbelio.LinqToSQL.Profiler.ExecutionPlanMode.Actual, True)
       AddHandler _profiler.LogError, AddressOf L2SProfiler_LogError
     End If
   End Sub
   Private Sub L2SProfiler_LogError(sender As Object, e As EventArgs)
     Dim le As JalroZa.LogErrorEventArgs = CType(e, JalroZa.LogErrorEventArgs)
     Debug.Assert(False, "Profiler logging failed - " & le.ErrorMessage)

   End Sub

   Protected Overrides Sub Dispose(disposing As Boolean)
     If Not _profiler Is Nothing Then
       Me.EndProfiling()
     End If
     MyBase.Dispose(disposing)
   End Sub

End Class
