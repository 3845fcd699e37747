' Maps one row of the Production.Product table to a LINQ to SQL entity. Scalar properties mirror
' the table's columns, and EntitySet and EntityRef fields hold related child rows and parent
' lookups. Each scalar setter compares the new value with the stored one. Only on a difference
' does it raise PropertyChanging before the write and PropertyChanged after it, which lets a
' DataContext track edits. Four parent references each keep a foreign-key field and an EntityRef
' in step: assigning a parent copies its key into the field, and writing the key directly is
' refused once that parent is loaded or assigned. The constructor gives each EntitySet attach and
' detach callbacks, so adding or removing a child sets or clears the child's link back to this
' product.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="Production.Product"), _
Description("Production.Product: Products sold or used in the manfacturing of sold products." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Product_ProductID (ProductID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Product_Name (Name); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Product_ProductNumber (ProductNumber); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Product_rowguid (rowguid)")> _
Public Class Product
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' A single shared instance is reused for every PropertyChanging event, so those events never
	''' name the property that is changing and no new args object is allocated per write; listeners
	''' needing the name must rely on the later PropertyChanged event.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Holds the identity key; it stays at the Integer default of 0 for a new product until an
	''' insert is submitted and the generated value is read back.
	''' </summary>
	Private _Id As Integer
	
	Private _Name As String
	
	Private _Number As String
	
	Private _MakeFlag As Boolean
	
	Private _FinishedGoodsFlag As Boolean
	
	Private _Color As String
	
	Private _SafetyStockLevel As Short
	
	Private _ReorderPoint As Short
	
	Private _StandardCost As Decimal
	
	Private _ListPrice As Decimal
	
	Private _Size As String
	
	Private _SizeUnitMeasureCode As String
	
	Private _WeightUnitMeasureCode As String
	
	''' <summary>
	''' Nullable because the mapped decimal(8,2) column allows NULL; Nothing here is written as
	''' NULL, not as 0.
	''' </summary>
	Private _Weight As Nullable(Of Decimal)
	
	Private _DaysToManufacture As Integer
	
	Private _Line As String
	
	Private _Class1 As String
	
	Private _Style As String
	
	''' <summary>
	''' Backing field for the subcategory foreign key; it is also written directly by the
	''' ProductSubcategory setter, which keeps it equal to the related entity's Id.
	''' </summary>
	Private _SubcategoryID As Nullable(Of Integer)
	
	Private _ModelID As Nullable(Of Integer)
	
	Private _SellStartDate As Date
	
	Private _SellEndDate As Nullable(Of Date)
	
	Private _DiscontinuedDate As Nullable(Of Date)
	
	Private _Rowguid As System.Guid
	
	Private _ModifiedDate As Date
	
	''' <summary>
	''' Each EntitySet field holds rows from another table whose key column points at this product's
	''' Id; they are created once in the constructor and never replaced, only refilled through
	''' Assign.
	''' </summary>
	Private _ProductProductPhotos As EntitySet(Of ProductProductPhoto)
	
	Private _ProductReviews As EntitySet(Of ProductReview)
	
	Private _TransactionHistories As EntitySet(Of TransactionHistory)
	
	Private _ProductVendors As EntitySet(Of ProductVendor)
	
	Private _BillOfMaterialsByProductAssemblyID As EntitySet(Of BillOfMaterial)
	
	Private _BillOfMaterialsByComponentID As EntitySet(Of BillOfMaterial)
	
	Private _PurchaseOrderDetails As EntitySet(Of PurchaseOrderDetail)
	
	Private _WorkOrders As EntitySet(Of WorkOrder)
	
	Private _ProductCostHistories As EntitySet(Of ProductCostHistory)
	
	Private _ShoppingCartItems As EntitySet(Of ShoppingCartItem)
	
	Private _ProductDocuments As EntitySet(Of ProductDocument)
	
	Private _ProductInventories As EntitySet(Of ProductInventory)
	
	Private _ProductListPriceHistories As EntitySet(Of ProductListPriceHistory)
	
	Private _SpecialOfferProducts As EntitySet(Of SpecialOfferProduct)
	
	''' <summary>
	''' Each EntityRef field holds one parent row that this product points to through one of its own
	''' key columns; an empty EntityRef reports HasLoadedOrAssignedValue as False until it is loaded
	''' or assigned.
	''' </summary>
	Private _UnitMeasureBySizeUnitMeasureCode As EntityRef(Of UnitMeasure)
	
	Private _UnitMeasureByWeightUnitMeasureCode As EntityRef(Of UnitMeasure)
	
	Private _ProductModel As EntityRef(Of ProductModel)
	
	Private _ProductSubcategory As EntityRef(Of ProductSubcategory)
	
	''' <summary>
	''' Wires every child collection to its own attach/detach pair. These callbacks run when an
	''' entity is added to or removed from that set, and they keep the child's back-reference
	''' consistent with the collection. Because the EntityRefs are created empty, the foreign-key
	''' setters stay writable until a parent is loaded or assigned.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._ProductProductPhotos = New EntitySet(Of ProductProductPhoto)(AddressOf Me.attach_ProductProductPhotos, AddressOf Me.detach_ProductProductPhotos)
		Me._ProductReviews = New EntitySet(Of ProductReview)(AddressOf Me.attach_ProductReviews, AddressOf Me.detach_ProductReviews)
		Me._TransactionHistories = New EntitySet(Of TransactionHistory)(AddressOf Me.attach_TransactionHistories, AddressOf Me.detach_TransactionHistories)
		Me._ProductVendors = New EntitySet(Of ProductVendor)(AddressOf Me.attach_ProductVendors, AddressOf Me.detach_ProductVendors)
		Me._BillOfMaterialsByProductAssemblyID = New EntitySet(Of BillOfMaterial)(AddressOf Me.attach_BillOfMaterialsByProductAssemblyID, AddressOf Me.detach_BillOfMaterialsByProductAssemblyID)
		Me._BillOfMaterialsByComponentID = New EntitySet(Of BillOfMaterial)(AddressOf Me.attach_BillOfMaterialsByComponentID, AddressOf Me.detach_BillOfMaterialsByComponentID)
		Me._PurchaseOrderDetails = New EntitySet(Of PurchaseOrderDetail)(AddressOf Me.attach_PurchaseOrderDetails, AddressOf Me.detach_PurchaseOrderDetails)
		Me._WorkOrders = New EntitySet(Of WorkOrder)(AddressOf Me.attach_WorkOrders, AddressOf Me.detach_WorkOrders)
		Me._ProductCostHistories = New EntitySet(Of ProductCostHistory)(AddressOf Me.attach_ProductCostHistories, AddressOf Me.detach_ProductCostHistories)
		Me._ShoppingCartItems = New EntitySet(Of ShoppingCartItem)(AddressOf Me.attach_ShoppingCartItems, AddressOf Me.detach_ShoppingCartItems)
		Me._ProductDocuments = New EntitySet(Of ProductDocument)(AddressOf Me.attach_ProductDocuments, AddressOf Me.detach_ProductDocuments)
		Me._ProductInventories = New EntitySet(Of ProductInventory)(AddressOf Me.attach_ProductInventories, AddressOf Me.detach_ProductInventories)
		Me._ProductListPriceHistories = New EntitySet(Of ProductListPriceHistory)(AddressOf Me.attach_ProductListPriceHistories, AddressOf Me.detach_ProductListPriceHistories)
		Me._SpecialOfferProducts = New EntitySet(Of SpecialOfferProduct)(AddressOf Me.attach_SpecialOfferProducts, AddressOf Me.detach_SpecialOfferProducts)
		Me._UnitMeasureBySizeUnitMeasureCode = New EntityRef(Of UnitMeasure)()
		Me._UnitMeasureByWeightUnitMeasureCode = New EntityRef(Of UnitMeasure)()
		Me._ProductModel = New EntityRef(Of ProductModel)()
		Me._ProductSubcategory = New EntityRef(Of ProductSubcategory)()
	End Sub
	
	''' <summary>
	''' IsDbGenerated means LINQ to SQL leaves this column out of the INSERT, and AutoSync.OnInsert
	''' makes it read the generated identity back into _Id after the insert succeeds.
	''' </summary>
	<Column(Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, Name:="ProductID"), _
	Description("Production.Product.ProductID: Primary key for Product records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Product_ProductID (ProductID)")> _
	Public Property Id() As Integer
		Get
			Return Me._Id
		End Get
		Set
			' The doubled comparison reads as "not equal", so assigning the current value raises
			' no events and marks nothing as changed; PropertyChanging must come before the write
			' so a change tracker can capture the original value.
			If ((Me._Id = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Id = value
				Me.SendPropertyChanged("Id")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
	Description("Production.Product.Name: Name of the product." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Product_Name (Name)")> _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side without throwing, and treats
			' Nothing and an empty string as different, so switching between them still counts as
			' a change.
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
			
		End Set
	End Property
	
	''' <summary>
	''' The property name differs from the column: Number maps to ProductNumber, and PropertyChanged
	''' reports "Number", the property name rather than the column name.
	''' </summary>
	<Column(Storage:="_Number", Name:="ProductNumber", DbType:="nvarchar(25) NOT NULL", CanBeNull:=false), _
	Description("Production.Product.ProductNumber: Unique product identification number." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Product_ProductNumber (ProductNumber)")> _
	Public Property Number() As String
		Get
			Return Me._Number
		End Get
		Set
			If (String.Equals(Me._Number, value) = false) Then
				Me.SendPropertyChanging
				Me._Number = value
				Me.SendPropertyChanged("Number")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_MakeFlag", DbType:="bit NOT NULL"), _
	Description("Production.Product.MakeFlag: 0 = Product is purchased, 1 = Product is manufactured in-house.")> _
	Public Property MakeFlag() As Boolean
		Get
			Return Me._MakeFlag
		End Get
		Set
			If ((Me._MakeFlag = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._MakeFlag = value
				Me.SendPropertyChanged("MakeFlag")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_FinishedGoodsFlag", DbType:="bit NOT NULL"), _
	Description("Production.Product.FinishedGoodsFlag: 0 = Product is not a salable item. 1 = Product is salable.")> _
	Public Property FinishedGoodsFlag() As Boolean
		Get
			Return Me._FinishedGoodsFlag
		End Get
		Set
			If ((Me._FinishedGoodsFlag = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._FinishedGoodsFlag = value
				Me.SendPropertyChanged("FinishedGoodsFlag")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_Color", DbType:="nvarchar(15)"), _
	Description("Production.Product.Color: Product color.")> _
	Public Property Color() As String
		Get
			Return Me._Color
		End Get
		Set
			If (String.Equals(Me._Color, value) = false) Then
				Me.SendPropertyChanging
				Me._Color = value
				Me.SendPropertyChanged("Color")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_SafetyStockLevel", DbType:="smallint NOT NULL"), _
	Description("Production.Product.SafetyStockLevel: Minimum inventory quantity. ")> _
	Public Property SafetyStockLevel() As Short
		Get
			Return Me._SafetyStockLevel
		End Get
		Set
			If ((Me._SafetyStockLevel = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._SafetyStockLevel = value
				Me.SendPropertyChanged("SafetyStockLevel")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_ReorderPoint", DbType:="smallint NOT NULL"), _
	Description("Production.Product.ReorderPoint: Inventory level that triggers a purchase order or work order. ")> _
	Public Property ReorderPoint() As Short
		Get
			Return Me._ReorderPoint
		End Get
		Set
			If ((Me._ReorderPoint = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ReorderPoint = value
				Me.SendPropertyChanged("ReorderPoint")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_StandardCost", DbType:="money NOT NULL"), _
	Description("Production.Product.StandardCost: Standard cost of the product.")> _
	Public Property StandardCost() As Decimal
		Get
			Return Me._StandardCost
		End Get
		Set
			If ((Me._StandardCost = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._StandardCost = value
				Me.SendPropertyChanged("StandardCost")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_ListPrice", DbType:="money NOT NULL"), _
	Description("Production.Product.ListPrice: Selling price.")> _
	Public Property ListPrice() As Decimal
		Get
			Return Me._ListPrice
		End Get
		Set
			If ((Me._ListPrice = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ListPrice = value
				Me.SendPropertyChanged("ListPrice")
			End If
			
		End Set
	End Property
	
	''' <summary>
	''' The column name is bracketed because Size is written as a quoted identifier in the generated
	''' SQL.
	''' </summary>
	<Column(Storage:="_Size", Name:="[Size]", DbType:="nvarchar(5)"), _
	Description("Production.Product.[Size]")> _
	Public Property Size() As String
		Get
			Return Me._Size
		End Get
		Set
			If (String.Equals(Me._Size, value) = false) Then
				Me.SendPropertyChanging
				Me._Size = value
				Me.SendPropertyChanged("Size")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_SizeUnitMeasureCode", DbType:="nchar(3)"), _
	Description("Production.Product.SizeUnitMeasureCode: Unit of measure for Size column.")> _
	Public Property SizeUnitMeasureCode() As String
		Get
			Return Me._SizeUnitMeasureCode
		End Get
		Set
			' Changing the code while the UnitMeasure reference has already been loaded or
			' assigned throws ForeignKeyReferenceAlreadyHasValueException, so the key and the
			' loaded entity cannot disagree; such a product must change its unit through
			' UnitMeasureBySizeUnitMeasureCode instead.
			If (String.Equals(Me._SizeUnitMeasureCode, value) = false) Then
				If Me._UnitMeasureBySizeUnitMeasureCode.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._SizeUnitMeasureCode = value
				Me.SendPropertyChanged("SizeUnitMeasureCode")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_WeightUnitMeasureCode", DbType:="nchar(3)"), _
	Description("Production.Product.WeightUnitMeasureCode: Unit of measure for Weight column.")> _
	Public Property WeightUnitMeasureCode() As String
		Get
			Return Me._WeightUnitMeasureCode
		End Get
		Set
			' Same guard as for the size unit: once the weight UnitMeasure is loaded or assigned,
			' only UnitMeasureByWeightUnitMeasureCode may change this code.
			If (String.Equals(Me._WeightUnitMeasureCode, value) = false) Then
				If Me._UnitMeasureByWeightUnitMeasureCode.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._WeightUnitMeasureCode = value
				Me.SendPropertyChanged("WeightUnitMeasureCode")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_Weight", DbType:="decimal(8,2)"), _
	Description("Production.Product.Weight: Product weight.")> _
	Public Property Weight() As Nullable(Of Decimal)
		Get
			Return Me._Weight
		End Get
		Set
			' Nullable Equals treats two Nothing values as equal and Nothing versus 0 as
			' different, so clearing a weight of 0 to Nothing does raise change events.
			If (Me._Weight.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Weight = value
				Me.SendPropertyChanged("Weight")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_DaysToManufacture", DbType:="int NOT NULL"), _
	Description("Production.Product.DaysToManufacture: Number of days required to manufacture the product.")> _
	Public Property DaysToManufacture() As Integer
		Get
			Return Me._DaysToManufacture
		End Get
		Set
			If ((Me._DaysToManufacture = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DaysToManufacture = value
				Me.SendPropertyChanged("DaysToManufacture")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_Line", Name:="ProductLine", DbType:="nchar(2)"), _
	Description("Production.Product.ProductLine: R = Road, M = Mountain, T = Touring, S = Standard")> _
	Public Property Line() As String
		Get
			Return Me._Line
		End Get
		Set
			If (String.Equals(Me._Line, value) = false) Then
				Me.SendPropertyChanging
				Me._Line = value
				Me.SendPropertyChanged("Line")
			End If
			
		End Set
	End Property
	
	''' <summary>
	''' The property is called Class1 because Class is a reserved word in Visual Basic; the column
	''' itself is the bracketed [Class].
	''' </summary>
	<Column(Storage:="_Class1", Name:="[Class]", DbType:="nchar(2)"), _
	Description("Production.Product.[Class]")> _
	Public Property Class1() As String
		Get
			Return Me._Class1
		End Get
		Set
			If (String.Equals(Me._Class1, value) = false) Then
				Me.SendPropertyChanging
				Me._Class1 = value
				Me.SendPropertyChanged("Class1")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_Style", DbType:="nchar(2)"), _
	Description("Production.Product.Style: W = Womens, M = Mens, U = Universal")> _
	Public Property Style() As String
		Get
			Return Me._Style
		End Get
		Set
			If (String.Equals(Me._Style, value) = false) Then
				Me.SendPropertyChanging
				Me._Style = value
				Me.SendPropertyChanged("Style")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_SubcategoryID", DbType:="int", Name:="ProductSubcategoryID"), _
	Description("Production.Product.ProductSubcategoryID: Product is a member of this product subcategory. Foreign key to ProductSubCategory.ProductSubCategoryID. ")> _
	Public Property SubcategoryID() As Nullable(Of Integer)
		Get
			Return Me._SubcategoryID
		End Get
		Set
			' Once the subcategory entity is loaded or assigned, a direct key change throws; for
			' example, setting SubcategoryID from 1 to 2 on a product whose ProductSubcategory was
			' read fails, and ProductSubcategory must be reassigned instead.
			If (Me._SubcategoryID.Equals(value) = false) Then
				If Me._ProductSubcategory.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._SubcategoryID = value
				Me.SendPropertyChanged("SubcategoryID")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_ModelID", DbType:="int", Name:="ProductModelID"), _
	Description("Production.Product.ProductModelID: Product is a member of this product model. Foreign key to ProductModel.ProductModelID.")> _
	Public Property ModelID() As Nullable(Of Integer)
		Get
			Return Me._ModelID
		End Get
		Set
			' Same rule as SubcategoryID, with the guard tied to the ProductModel reference.
			If (Me._ModelID.Equals(value) = false) Then
				If Me._ProductModel.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._ModelID = value
				Me.SendPropertyChanged("ModelID")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_SellStartDate", DbType:="datetime NOT NULL"), _
	Description("Production.Product.SellStartDate: Date the product was available for sale.")> _
	Public Property SellStartDate() As Date
		Get
			Return Me._SellStartDate
		End Get
		Set
			If ((Me._SellStartDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._SellStartDate = value
				Me.SendPropertyChanged("SellStartDate")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_SellEndDate", DbType:="datetime"), _
	Description("Production.Product.SellEndDate: Date the product was no longer available for sale.")> _
	Public Property SellEndDate() As Nullable(Of Date)
		Get
			Return Me._SellEndDate
		End Get
		Set
			If (Me._SellEndDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SellEndDate = value
				Me.SendPropertyChanged("SellEndDate")
			End If
			
		End Set
	End Property
	
	<Column(Storage:="_DiscontinuedDate", DbType:="datetime"), _
	Description("Production.Product.DiscontinuedDate: Date the product was discontinued.")> _
	Public Property DiscontinuedDate() As Nullable(Of Date)
		Get
			Return Me._DiscontinuedDate
		End Get
		Set
			If (Me._DiscontinuedDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DiscontinuedDate = value
				Me.SendPropertyChanged("DiscontinuedDate")
			End If
			
		End Set
	End Property
	
	''' <summary>
	''' AutoSync.Always makes LINQ to SQL read the column back after both inserts and updates, so
	''' any value set here is overwritten by what the database holds once changes are submitted.
	''' </summary>
	<Column(Storage:="_Rowguid", Name:="rowguid", AutoSync:=AutoSync.Always, IsDbGenerated:=true, DbType:="uniqueidentifier NOT NULL"), _
	Description("Production.Product.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to support a merge replication sample." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Product_rowguid (rowguid)")> _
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
	
	''' <summary>
	''' Database-generated and refreshed after every insert and update, like Rowguid, so the stored
	''' value reflects the database after a submit rather than what the caller last set.
	''' </summary>
	<Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), _
	Description("Production.Product.ModifiedDate: Date and time the record was last updated.")> _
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
	
	''' <summary>
	''' The setter does not swap the collection object; Assign refills the existing EntitySet with
	''' the given entities, so the attach/detach callbacks wired in the constructor remain attached
	''' to it.
	''' </summary>
	<Association(Name:="Product_ProductProductPhoto", Storage:="_ProductProductPhotos", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property ProductProductPhotos() As EntitySet(Of ProductProductPhoto)
		Get
			Return Me._ProductProductPhotos
		End Get
		Set
			Me._ProductProductPhotos.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_ProductReview", Storage:="_ProductReviews", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property ProductReviews() As EntitySet(Of ProductReview)
		Get
			Return Me._ProductReviews
		End Get
		Set
			Me._ProductReviews.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_TransactionHistory", Storage:="_TransactionHistories", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property TransactionHistories() As EntitySet(Of TransactionHistory)
		Get
			Return Me._TransactionHistories
		End Get
		Set
			Me._TransactionHistories.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_ProductVendor", Storage:="_ProductVendors", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property ProductVendors() As EntitySet(Of ProductVendor)
		Get
			Return Me._ProductVendors
		End Get
		Set
			Me._ProductVendors.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' BillOfMaterial rows link to Product twice; this set holds rows whose ProductAssemblyID
	''' equals this Id, meaning this product is the assembly.
	''' </summary>
	<Association(Name:="Product_BillOfMaterial", Storage:="_BillOfMaterialsByProductAssemblyID", OtherKey:="ProductAssemblyID", ThisKey:="Id")> _
	Public Property BillOfMaterialsByProductAssemblyID() As EntitySet(Of BillOfMaterial)
		Get
			Return Me._BillOfMaterialsByProductAssemblyID
		End Get
		Set
			Me._BillOfMaterialsByProductAssemblyID.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' The second BillOfMaterial link holds rows whose ComponentID equals this Id, meaning this
	''' product is used as a component; its callbacks set ProductByComponentID rather than
	''' ProductByProductAssemblyID.
	''' </summary>
	<Association(Name:="Product_BillOfMaterial1", Storage:="_BillOfMaterialsByComponentID", OtherKey:="ComponentID", ThisKey:="Id")> _
	Public Property BillOfMaterialsByComponentID() As EntitySet(Of BillOfMaterial)
		Get
			Return Me._BillOfMaterialsByComponentID
		End Get
		Set
			Me._BillOfMaterialsByComponentID.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_PurchaseOrderDetail", Storage:="_PurchaseOrderDetails", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property PurchaseOrderDetails() As EntitySet(Of PurchaseOrderDetail)
		Get
			Return Me._PurchaseOrderDetails
		End Get
		Set
			Me._PurchaseOrderDetails.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_WorkOrder", Storage:="_WorkOrders", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property WorkOrders() As EntitySet(Of WorkOrder)
		Get
			Return Me._WorkOrders
		End Get
		Set
			Me._WorkOrders.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_ProductCostHistory", Storage:="_ProductCostHistories", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property ProductCostHistories() As EntitySet(Of ProductCostHistory)
		Get
			Return Me._ProductCostHistories
		End Get
		Set
			Me._ProductCostHistories.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_ShoppingCartItem", Storage:="_ShoppingCartItems", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property ShoppingCartItems() As EntitySet(Of ShoppingCartItem)
		Get
			Return Me._ShoppingCartItems
		End Get
		Set
			Me._ShoppingCartItems.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_ProductDocument", Storage:="_ProductDocuments", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property ProductDocuments() As EntitySet(Of ProductDocument)
		Get
			Return Me._ProductDocuments
		End Get
		Set
			Me._ProductDocuments.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_ProductInventory", Storage:="_ProductInventories", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property ProductInventories() As EntitySet(Of ProductInventory)
		Get
			Return Me._ProductInventories
		End Get
		Set
			Me._ProductInventories.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_ProductListPriceHistory", Storage:="_ProductListPriceHistories", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property ProductListPriceHistories() As EntitySet(Of ProductListPriceHistory)
		Get
			Return Me._ProductListPriceHistories
		End Get
		Set
			Me._ProductListPriceHistories.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Product_SpecialOfferProduct", Storage:="_SpecialOfferProducts", OtherKey:="ProductID", ThisKey:="Id")> _
	Public Property SpecialOfferProducts() As EntitySet(Of SpecialOfferProduct)
		Get
			Return Me._SpecialOfferProducts
		End Get
		Set
			Me._SpecialOfferProducts.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' IsForeignKey marks Product as the side holding the key: SizeUnitMeasureCode here matches
	''' UnitMeasure.Code on the parent.
	''' </summary>
	<Association(Name:="UnitMeasure_Product", Storage:="_UnitMeasureBySizeUnitMeasureCode", IsForeignKey:=true, OtherKey:="Code", ThisKey:="SizeUnitMeasureCode")> _
	Public Property UnitMeasureBySizeUnitMeasureCode() As UnitMeasure
		Get
			Return Me._UnitMeasureBySizeUnitMeasureCode.Entity
		End Get
		Set
			' The old parent is captured before anything changes so it can be unlinked below.
			Dim previousValue As UnitMeasure = Me._UnitMeasureBySizeUnitMeasureCode.Entity
			' Proceeds when the new entity differs by Object.Equals, or when the reference was
			' never loaded or assigned; the second case lets assigning Nothing to an untouched
			' reference still mark it as assigned.
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._UnitMeasureBySizeUnitMeasureCode.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' Entity is cleared before the Remove so that any reentrant assignment of Nothing
				' during that Remove finds the reference already empty and assigned, and the check
				' above skips it instead of recursing.
				If (Not (previousValue) Is Nothing) Then
					Me._UnitMeasureBySizeUnitMeasureCode.Entity = Nothing
					previousValue.ProductsBySizeUnitMeasureCode.Remove(Me)
				End If
				Me._UnitMeasureBySizeUnitMeasureCode.Entity = value
				If (Not (value) Is Nothing) Then
					' Adding to the new parent's collection keeps both sides linked; the key is
					' then copied from value.Code, so assigning a unit with Code "CM" leaves
					' SizeUnitMeasureCode equal to "CM".
					value.ProductsBySizeUnitMeasureCode.Add(Me)
					' The field is written directly, bypassing the SizeUnitMeasureCode setter,
					' whose guard would throw now that the reference holds a value; no separate
					' change event is raised for the code itself.
					Me._SizeUnitMeasureCode = value.Code
				Else
					' Assigning Nothing unlinks the parent and sets the key to Nothing, so the
					' column is saved as NULL.
					Me._SizeUnitMeasureCode = Nothing
				End If
				
				Me.SendPropertyChanged("UnitMeasureBySizeUnitMeasureCode")
			End If
			
		End Set
	End Property
	
	<Association(Name:="UnitMeasure_Product1", Storage:="_UnitMeasureByWeightUnitMeasureCode", IsForeignKey:=true, OtherKey:="Code", ThisKey:="WeightUnitMeasureCode")> _
	Public Property UnitMeasureByWeightUnitMeasureCode() As UnitMeasure
		Get
			Return Me._UnitMeasureByWeightUnitMeasureCode.Entity
		End Get
		Set
			' Mirrors the size-unit setter for the weight unit, using
			' ProductsByWeightUnitMeasureCode on the parent and WeightUnitMeasureCode as the key.
			Dim previousValue As UnitMeasure = Me._UnitMeasureByWeightUnitMeasureCode.Entity
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._UnitMeasureByWeightUnitMeasureCode.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._UnitMeasureByWeightUnitMeasureCode.Entity = Nothing
					previousValue.ProductsByWeightUnitMeasureCode.Remove(Me)
				End If
				Me._UnitMeasureByWeightUnitMeasureCode.Entity = value
				If (Not (value) Is Nothing) Then
					value.ProductsByWeightUnitMeasureCode.Add(Me)
					Me._WeightUnitMeasureCode = value.Code
				Else
					Me._WeightUnitMeasureCode = Nothing
				End If
				
				Me.SendPropertyChanged("UnitMeasureByWeightUnitMeasureCode")
			End If
			
		End Set
	End Property
	
	<Association(Name:="ProductModel_Product", Storage:="_ProductModel", IsForeignKey:=true, OtherKey:="Id", ThisKey:="ModelID")> _
	Public Property ProductModel() As ProductModel
		Get
			Return Me._ProductModel.Entity
		End Get
		Set
			Dim previousValue As ProductModel = Me._ProductModel.Entity
			' Unlike the UnitMeasure setters, this check uses reference identity (Is), so a
			' distinct object that compares equal still counts as a new parent.
			If (((previousValue Is value)  _
						= false)  _
						OrElse (Me._ProductModel.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._ProductModel.Entity = Nothing
					previousValue.Products.Remove(Me)
				End If
				Me._ProductModel.Entity = value
				If (Not (value) Is Nothing) Then
					value.Products.Add(Me)
					' Copies the model's Id into _ModelID, keeping ModelID in step with
					' ProductModel; clearing the model sets ModelID to Nothing.
					Me._ModelID = value.Id
				Else
					Me._ModelID = Nothing
				End If
				
				Me.SendPropertyChanged("ProductModel")
			End If
			
		End Set
	End Property
	
	<Association(Name:="ProductSubcategory_Product", Storage:="_ProductSubcategory", IsForeignKey:=true, OtherKey:="Id", ThisKey:="SubcategoryID")> _
	Public Property ProductSubcategory() As ProductSubcategory
		Get
			Return Me._ProductSubcategory.Entity
		End Get
		Set
			Dim previousValue As ProductSubcategory = Me._ProductSubcategory.Entity
			' Same identity test and unlink-then-link order as ProductModel, applied to the
			' subcategory and its Products collection.
			If (((previousValue Is value)  _
						= false)  _
						OrElse (Me._ProductSubcategory.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._ProductSubcategory.Entity = Nothing
					previousValue.Products.Remove(Me)
				End If
				Me._ProductSubcategory.Entity = value
				If (Not (value) Is Nothing) Then
					value.Products.Add(Me)
					' Keeps SubcategoryID equal to the assigned subcategory's Id, written directly
					' to avoid the key setter's guard.
					Me._SubcategoryID = value.Id
				Else
					Me._SubcategoryID = Nothing
				End If
				
				Me.SendPropertyChanged("ProductSubcategory")
			End If
			
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each field write, and before changes to child links, so a listener sees the
	''' object in its old state; it is skipped when no handler is attached.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
		
	End Sub
	
	''' <summary>
	''' Builds fresh args carrying the property name on each call; the names passed are property
	''' names such as "Number" or "Class1", not column names.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
		
	End Sub
	
	''' <summary>
	''' Runs when a ProductProductPhoto is added to ProductProductPhotos; it signals a pending
	''' change on this product and then points the child's Product at this instance, so both sides
	''' agree.
	''' </summary>
	Private Sub attach_ProductProductPhotos(ByVal entity As ProductProductPhoto)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	''' <summary>
	''' Runs when a ProductProductPhoto leaves the set; setting the child's Product to Nothing
	''' breaks its link back to this product.
	''' </summary>
	Private Sub detach_ProductProductPhotos(ByVal entity As ProductProductPhoto)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	''' <summary>
	''' Each remaining attach/detach pair follows the same pattern for its own child type: raise
	''' PropertyChanging on this product, then set or clear the child's back-reference.
	''' </summary>
	Private Sub attach_ProductReviews(ByVal entity As ProductReview)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_ProductReviews(ByVal entity As ProductReview)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	Private Sub attach_TransactionHistories(ByVal entity As TransactionHistory)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_TransactionHistories(ByVal entity As TransactionHistory)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	Private Sub attach_ProductVendors(ByVal entity As ProductVendor)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_ProductVendors(ByVal entity As ProductVendor)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	''' <summary>
	''' Targets ProductByProductAssemblyID because this set holds rows where this product is the
	''' assembly.
	''' </summary>
	Private Sub attach_BillOfMaterialsByProductAssemblyID(ByVal entity As BillOfMaterial)
		Me.SendPropertyChanging
		entity.ProductByProductAssemblyID = Me
	End Sub
	
	Private Sub detach_BillOfMaterialsByProductAssemblyID(ByVal entity As BillOfMaterial)
		Me.SendPropertyChanging
		entity.ProductByProductAssemblyID = Nothing
	End Sub
	
	''' <summary>
	''' Targets ProductByComponentID because this set holds rows where this product is the
	''' component; using the wrong back-reference would relink the row on the other key.
	''' </summary>
	Private Sub attach_BillOfMaterialsByComponentID(ByVal entity As BillOfMaterial)
		Me.SendPropertyChanging
		entity.ProductByComponentID = Me
	End Sub
	
	Private Sub detach_BillOfMaterialsByComponentID(ByVal entity As BillOfMaterial)
		Me.SendPropertyChanging
		entity.ProductByComponentID = Nothing
	End Sub
	
	Private Sub attach_PurchaseOrderDetails(ByVal entity As PurchaseOrderDetail)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_PurchaseOrderDetails(ByVal entity As PurchaseOrderDetail)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	Private Sub attach_WorkOrders(ByVal entity As WorkOrder)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_WorkOrders(ByVal entity As WorkOrder)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	Private Sub attach_ProductCostHistories(ByVal entity As ProductCostHistory)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_ProductCostHistories(ByVal entity As ProductCostHistory)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	Private Sub attach_ShoppingCartItems(ByVal entity As ShoppingCartItem)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_ShoppingCartItems(ByVal entity As ShoppingCartItem)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	Private Sub attach_ProductDocuments(ByVal entity As ProductDocument)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_ProductDocuments(ByVal entity As ProductDocument)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	Private Sub attach_ProductInventories(ByVal entity As ProductInventory)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_ProductInventories(ByVal entity As ProductInventory)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	Private Sub attach_ProductListPriceHistories(ByVal entity As ProductListPriceHistory)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_ProductListPriceHistories(ByVal entity As ProductListPriceHistory)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
	''' <summary>
	''' Last child type wired in the constructor; adding a new child collection requires a matching
	''' attach/detach pair and a line in the constructor.
	''' </summary>
	Private Sub attach_SpecialOfferProducts(ByVal entity As SpecialOfferProduct)
		Me.SendPropertyChanging
		entity.Product = Me
	End Sub
	
	Private Sub detach_SpecialOfferProducts(ByVal entity As SpecialOfferProduct)
		Me.SendPropertyChanging
		entity.Product = Nothing
	End Sub
	
End Class
