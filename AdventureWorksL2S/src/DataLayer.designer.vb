
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Purchasing.PurchaseOrderDetail"),  _
 Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail: Individual products associated with a specific purchase "& _ 
    "order. See PurchaseOrderHeader."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_PurchaseOrderDetail_PurchaseOrder"& _ 
    "ID_PurchaseOrderDetailID (PurchaseOrderID, PurchaseOrderDetailID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_PurchaseOrderDetail_ProductID (ProductID)")>  _
Public Class PurchaseOrderDetail
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged

Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)

Private _PurchaseOrderID As Integer

Private _Id As Integer

Private _DueDate As Date

Private _OrderQty As Short

Private _ProductID As Integer

Private _UnitPrice As Decimal

Private _LineTotal As Decimal

Private _ReceivedQty As Decimal

Private _RejectedQty As Decimal

Private _StockedQty As Decimal

Private _ModifiedDate As Date

Private _Product As Global.System.Data.Linq.EntityRef(Of Product)

Private _PurchaseOrderHeader As Global.System.Data.Linq.EntityRef(Of PurchaseOrderHeader)

Public Sub New()
MyBase.New
Me._Product = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Product))
Me._PurchaseOrderHeader = CType(Nothing,Global.System.Data.Linq.EntityRef(Of PurchaseOrderHeader))
End Sub

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PurchaseOrderID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.PurchaseOrderID: Primary key. Foreign key to PurchaseOrd"& _ 
    "erHeader.PurchaseOrderID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_PurchaseOrderDetail_PurchaseOrderID_PurchaseOrderDetailID (PurchaseOrderID, Pu"& _ 
    "rchaseOrderDetailID)")>  _
Public Property PurchaseOrderID() As Integer
Get
Return Me._PurchaseOrderID
End Get
Set
If ((Me._PurchaseOrderID = value)  _
			= false) Then
	If Me._PurchaseOrderHeader.HasLoadedOrAssignedValue Then
		Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
	End If
	Me.SendPropertyChanging
	Me._PurchaseOrderID = value
	Me.SendPropertyChanged("PurchaseOrderID")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="PurchaseOrderDetailID", Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.PurchaseOrderDetailID: Primary key. One line number pe"& _ 
    "r purchased product."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_PurchaseOrderDetail_PurchaseOrderID_PurchaseOrderDetailID (PurchaseOrderID, PurchaseO"& _ 
    "rderDetailID)")>  _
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

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DueDate", DbType:="datetime NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.DueDate: Date the product is expected to be received.")>  _
Public Property DueDate() As Date
Get
Return Me._DueDate
End Get
Set
If ((Me._DueDate = value)  _
			= false) Then
	Me.SendPropertyChanging
	Me._DueDate = value
	Me.SendPropertyChanged("DueDate")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrderQty", DbType:="smallint NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.OrderQty: Quantity ordered.")>  _
Public Property OrderQty() As Short
Get
Return Me._OrderQty
End Get
Set
If ((Me._OrderQty = value)  _
			= false) Then
	Me.SendPropertyChanging
	Me._OrderQty = value
	Me.SendPropertyChanged("OrderQty")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.ProductID: Product identification number. Foreign key t"& _ 
    "o Product.ProductID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_PurchaseOrderDetail_ProductID (ProductID)")>  _
Public Property ProductID() As Integer
Get
Return Me._ProductID
End Get
Set
If ((Me._ProductID = value)  _
			= false) Then
	If Me._Product.HasLoadedOrAssignedValue Then
		Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
	End If
	Me.SendPropertyChanging
	Me._ProductID = value
	Me.SendPropertyChanged("ProductID")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UnitPrice", DbType:="money NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.UnitPrice: Vendor's selling price of a single product."& _ 
    "")>  _
Public Property UnitPrice() As Decimal
Get
Return Me._UnitPrice
End Get
Set
If ((Me._UnitPrice = value)  _
			= false) Then
	Me.SendPropertyChanging
	Me._UnitPrice = value
	Me.SendPropertyChanged("UnitPrice")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LineTotal", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="money NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.LineTotal: Per product subtotal. Computed as OrderQty *"& _ 
    " UnitPrice.")>  _
Public Property LineTotal() As Decimal
Get
Return Me._LineTotal
End Get
Set
If ((Me._LineTotal = value)  _
			= false) Then
	Me.SendPropertyChanging
	Me._LineTotal = value
	Me.SendPropertyChanged("LineTotal")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceivedQty", DbType:="decimal(8,2) NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.ReceivedQty: Quantity actually received from the vendor"& _ 
    ".")>  _
Public Property ReceivedQty() As Decimal
Get
Return Me._ReceivedQty
End Get
Set
If ((Me._ReceivedQty = value)  _
			= false) Then
	Me.SendPropertyChanging
	Me._ReceivedQty = value
	Me.SendPropertyChanged("ReceivedQty")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RejectedQty", DbType:="decimal(8,2) NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.RejectedQty: Quantity rejected during inspection.")>  _
Public Property RejectedQty() As Decimal
Get
Return Me._RejectedQty
End Get
Set
If ((Me._RejectedQty = value)  _
			= false) Then
	Me.SendPropertyChanging
	Me._RejectedQty = value
	Me.SendPropertyChanged("RejectedQty")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StockedQty", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="decimal(9,2) NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.StockedQty: Quantity accepted into inventory. Computed "& _ 
    "as ReceivedQty - RejectedQty.")>  _
Public Property StockedQty() As Decimal
Get
Return Me._StockedQty
End Get
Set
If ((Me._StockedQty = value)  _
			= false) Then
	Me.SendPropertyChanging
	Me._StockedQty = value
	Me.SendPropertyChanged("StockedQty")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Purchasing.PurchaseOrderDetail.ModifiedDate: Date and time the record was last updated"& _ 
    ".")>  _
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

<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_PurchaseOrderDetail", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
Public Property Product() As Product
Get
Return Me._Product.Entity
End Get
Set
Dim previousValue As Product = Me._Product.Entity
If ((Object.Equals(previousValue, value)  _
			= false)  _
			OrElse (Me._Product.HasLoadedOrAssignedValue = false)) Then
	Me.SendPropertyChanging
	If (Not (previousValue) Is Nothing) Then
		Me._Product.Entity = Nothing
		previousValue.PurchaseOrderDetails.Remove(Me)
	End If
	Me._Product.Entity = value
	If (Not (value) Is Nothing) Then
		value.PurchaseOrderDetails.Add(Me)
		Me._ProductID = value.Id
	Else
		Me._ProductID = CType(Nothing,Integer)
	End If
	Me.SendPropertyChanged("Product")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="PurchaseOrderHeader_PurchaseOrderDetail", Storage:="_PurchaseOrderHeader", ThisKey:="PurchaseOrderID", OtherKey:="PurchaseOrderID", IsForeignKey:=true)>  _
Public Property PurchaseOrderHeader() As PurchaseOrderHeader
Get
Return Me._PurchaseOrderHeader.Entity
End Get
Set
Dim previousValue As PurchaseOrderHeader = Me._PurchaseOrderHeader.Entity
If ((Object.Equals(previousValue, value)  _
			= false)  _
			OrElse (Me._PurchaseOrderHeader.HasLoadedOrAssignedValue = false)) Then
	Me.SendPropertyChanging
	If (Not (previousValue) Is Nothing) Then
		Me._PurchaseOrderHeader.Entity = Nothing
		previousValue.PurchaseOrderDetails.Remove(Me)
	End If
	Me._PurchaseOrderHeader.Entity = value
	If (Not (value) Is Nothing) Then
		value.PurchaseOrderDetails.Add(Me)
		Me._PurchaseOrderID = value.PurchaseOrderID
	Else
		Me._PurchaseOrderID = CType(Nothing,Integer)
	End If
	Me.SendPropertyChanged("PurchaseOrderHeader")
End If
End Set
End Property

Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

Protected Overridable Sub SendPropertyChanging()
If ((Me.PropertyChangingEvent Is Nothing)  _
		= false) Then
RaiseEvent PropertyChanging(Me, Global.AdventureWorksL2S.PurchaseOrderDetail.emptyChangingEventArgs)
End If
End Sub

Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
If ((Me.PropertyChangedEvent Is Nothing)  _
		= false) Then
RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
End If
End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Person.Contact"),  _
 Global.System.ComponentModel.DescriptionAttribute("Person.Contact: Names of each employee, customer contact, and vendor contact."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_Cont"& _ 
    "act_ContactID (ContactID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_Contact_rowguid (rowguid); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_"& _ 
    "Contact_EmailAddress (EmailAddress); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PXML_Contact_AddContact (AdditionalContactInfo)")>  _
Public Class Contact
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged

Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)

Private _Id As Integer

Private _NameStyle As Boolean

Private _Title As String

Private _FirstName As String

Private _MiddleName As String

Private _LastName As String

Private _Suffix As String

Private _EmailAddress As String

Private _EmailPromotion As Integer

Private _Phone As String

Private _PasswordHash As String

Private _PasswordSalt As String

Private _AdditionalContactInfo As Global.System.Xml.Linq.XElement

Private _Rowguid As Global.System.Guid

Private _ModifiedDate As Date

Private _StoreContacts As Global.System.Data.Linq.EntitySet(Of StoreContact)

Private _VendorContacts As Global.System.Data.Linq.EntitySet(Of VendorContact)

Private _ContactCreditCards As Global.System.Data.Linq.EntitySet(Of ContactCreditCard)

Private _SalesOrderHeaders As Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)

Private _Employees As Global.System.Data.Linq.EntitySet(Of Employee)

Private _Individuals As Global.System.Data.Linq.EntitySet(Of Individual)

Public Sub New()
MyBase.New
Me._StoreContacts = New Global.System.Data.Linq.EntitySet(Of StoreContact)(AddressOf Me.attach_StoreContacts, AddressOf Me.detach_StoreContacts)
Me._VendorContacts = New Global.System.Data.Linq.EntitySet(Of VendorContact)(AddressOf Me.attach_VendorContacts, AddressOf Me.detach_VendorContacts)
Me._ContactCreditCards = New Global.System.Data.Linq.EntitySet(Of ContactCreditCard)(AddressOf Me.attach_ContactCreditCards, AddressOf Me.detach_ContactCreditCards)
Me._SalesOrderHeaders = New Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)(AddressOf Me.attach_SalesOrderHeaders, AddressOf Me.detach_SalesOrderHeaders)
Me._Employees = New Global.System.Data.Linq.EntitySet(Of Employee)(AddressOf Me.attach_Employees, AddressOf Me.detach_Employees)
Me._Individuals = New Global.System.Data.Linq.EntitySet(Of Individual)(AddressOf Me.attach_Individuals, AddressOf Me.detach_Individuals)
End Sub

<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ContactID", Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.ContactID: Primary key for Contact records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_Contact_ContactID (ContactID)")>  _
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

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NameStyle", DbType:="bit NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.NameStyle: 0 = The data in FirstName and LastName are stored in wester"& _ 
    "n style (first name, last name) order.  1 = Eastern style (last name, first name) "& _ 
    "order.")>  _
Public Property NameStyle() As Boolean
Get
Return Me._NameStyle
End Get
Set
If ((Me._NameStyle = value)  _
			= false) Then
	Me.SendPropertyChanging
	Me._NameStyle = value
	Me.SendPropertyChanged("NameStyle")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Title", DbType:="nvarchar(8)"),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.Title: A courtesy title. For example, Mr. or Ms.")>  _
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

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FirstName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.FirstName: First name of the person.")>  _
Public Property FirstName() As String
Get
Return Me._FirstName
End Get
Set
If (String.Equals(Me._FirstName, value) = false) Then
	Me.SendPropertyChanging
	Me._FirstName = value
	Me.SendPropertyChanged("FirstName")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MiddleName", DbType:="nvarchar(50)"),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.MiddleName: Middle name or middle initial of the person.")>  _
Public Property MiddleName() As String
Get
Return Me._MiddleName
End Get
Set
If (String.Equals(Me._MiddleName, value) = false) Then
	Me.SendPropertyChanging
	Me._MiddleName = value
	Me.SendPropertyChanged("MiddleName")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.LastName: Last name of the person.")>  _
Public Property LastName() As String
Get
Return Me._LastName
End Get
Set
If (String.Equals(Me._LastName, value) = false) Then
	Me.SendPropertyChanging
	Me._LastName = value
	Me.SendPropertyChanged("LastName")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Suffix", DbType:="nvarchar(10)"),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.Suffix: Surname suffix. For example, Sr. or Jr.")>  _
Public Property Suffix() As String
Get
Return Me._Suffix
End Get
Set
If (String.Equals(Me._Suffix, value) = false) Then
	Me.SendPropertyChanging
	Me._Suffix = value
	Me.SendPropertyChanged("Suffix")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmailAddress", DbType:="nvarchar(50)"),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.EmailAddress: E-mail address for the person."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_Contact_EmailAddress (EmailAddress)")>  _
Public Property EmailAddress() As String
Get
Return Me._EmailAddress
End Get
Set
If (String.Equals(Me._EmailAddress, value) = false) Then
	Me.SendPropertyChanging
	Me._EmailAddress = value
	Me.SendPropertyChanged("EmailAddress")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmailPromotion", DbType:="int NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.EmailPromotion: 0 = Contact does not wish to receive e-mail promotions,"& _ 
    " 1 = Contact does wish to receive e-mail promotions from AdventureWorks, 2 = Conta"& _ 
    "ct does wish to receive e-mail promotions from AdventureWorks and selected partner"& _ 
    "s. ")>  _
Public Property EmailPromotion() As Integer
Get
Return Me._EmailPromotion
End Get
Set
If ((Me._EmailPromotion = value)  _
			= false) Then
	Me.SendPropertyChanging
	Me._EmailPromotion = value
	Me.SendPropertyChanged("EmailPromotion")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Phone", DbType:="nvarchar(25)"),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.Phone: Phone number associated with the person.")>  _
Public Property Phone() As String
Get
Return Me._Phone
End Get
Set
If (String.Equals(Me._Phone, value) = false) Then
	Me.SendPropertyChanging
	Me._Phone = value
	Me.SendPropertyChanged("Phone")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PasswordHash", DbType:="varchar(128) NOT NULL", CanBeNull:=false),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.PasswordHash: Password for the e-mail account.")>  _
Public Property PasswordHash() As String
Get
Return Me._PasswordHash
End Get
Set
If (String.Equals(Me._PasswordHash, value) = false) Then
	Me.SendPropertyChanging
	Me._PasswordHash = value
	Me.SendPropertyChanged("PasswordHash")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PasswordSalt", DbType:="varchar(10) NOT NULL", CanBeNull:=false),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.PasswordSalt: Random value concatenated with the password string before "& _ 
    "the password is hashed.")>  _
Public Property PasswordSalt() As String
Get
Return Me._PasswordSalt
End Get
Set
If (String.Equals(Me._PasswordSalt, value) = false) Then
	Me.SendPropertyChanging
	Me._PasswordSalt = value
	Me.SendPropertyChanged("PasswordSalt")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AdditionalContactInfo", DbType:="xml", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.AdditionalContactInfo: Additional contact information about the person s"& _ 
    "tored in xml format. "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PXML_Contact_AddContact (AdditionalContactInfo)")>  _
Public Property AdditionalContactInfo() As Global.System.Xml.Linq.XElement
Get
Return Me._AdditionalContactInfo
End Get
Set
If (Object.Equals(Me._AdditionalContactInfo, value) = false) Then
	Me.SendPropertyChanging
	Me._AdditionalContactInfo = value
	Me.SendPropertyChanged("AdditionalContactInfo")
End If
End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to sup"& _ 
    "port a merge replication sample."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_Contact_rowguid (rowguid)")>  _
Public Property Rowguid() As Global.System.Guid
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

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Person.Contact.ModifiedDate: Date and time the record was last updated.")>  _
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

<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_StoreContact", Storage:="_StoreContacts", ThisKey:="Id", OtherKey:="ContactID")>  _
Public Property StoreContacts() As Global.System.Data.Linq.EntitySet(Of StoreContact)
Get
Return Me._StoreContacts
End Get
Set
Me._StoreContacts.Assign(value)
End Set
End Property

<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_VendorContact", Storage:="_VendorContacts", ThisKey:="Id", OtherKey:="ContactID")>  _
Public Property VendorContacts() As Global.System.Data.Linq.EntitySet(Of VendorContact)
Get
Return Me._VendorContacts
End Get
Set
Me._VendorContacts.Assign(value)
End Set
End Property

<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_ContactCreditCard", Storage:="_ContactCreditCards", ThisKey:="Id", OtherKey:="ContactID")>  _
Public Property ContactCreditCards() As Global.System.Data.Linq.EntitySet(Of ContactCreditCard)
Get
Return Me._ContactCreditCards
End Get
Set
Me._ContactCreditCards.Assign(value)
End Set
End Property

<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_SalesOrderHeader", Storage:="_SalesOrderHeaders", ThisKey:="Id", OtherKey:="ContactID")>  _
Public Property SalesOrderHeaders() As Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)
Get
Return Me._SalesOrderHeaders
End Get
Set
Me._SalesOrderHeaders.Assign(value)
End Set
End Property

<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_Employee", Storage:="_Employees", ThisKey:="Id", OtherKey:="ContactID")>  _
Public Property Employees() As Global.System.Data.Linq.EntitySet(Of Employee)
Get
Return Me._Employees
End Get
Set
Me._Employees.Assign(value)
End Set
End Property

<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_Individual", Storage:="_Individuals", ThisKey:="Id", OtherKey:="ContactID")>  _
Public Property Individuals() As Global.System.Data.Linq.EntitySet(Of Individual)
Get
Return Me._Individuals
End Get
Set
Me._Individuals.Assign(value)
End Set
End Property

Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

Protected Overridable Sub SendPropertyChanging()
If ((Me.PropertyChangingEvent Is Nothing)  _
		= false) Then
RaiseEvent PropertyChanging(Me, Global.AdventureWorksL2S.Contact.emptyChangingEventArgs)
End If
End Sub

Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
If ((Me.PropertyChangedEvent Is Nothing)  _
		= false) Then
RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
End If
End Sub

Private Sub attach_StoreContacts(ByVal entity As StoreContact)
Me.SendPropertyChanging
entity.Contact = Me
End Sub

Private Sub detach_StoreContacts(ByVal entity As StoreContact)
Me.SendPropertyChanging
entity.Contact = Nothing
End Sub

Private Sub attach_VendorContacts(ByVal entity As VendorContact)
Me.SendPropertyChanging
entity.Contact = Me
End Sub

Private Sub detach_VendorContacts(ByVal entity As VendorContact)
Me.SendPropertyChanging
entity.Contact = Nothing
End Sub

Private Sub attach_ContactCreditCards(ByVal entity As ContactCreditCard)
Me.SendPropertyChanging
entity.Contact = Me
End Sub

Private Sub detach_ContactCreditCards(ByVal entity As ContactCreditCard)
Me.SendPropertyChanging
entity.Contact = Nothing
End Sub

Private Sub attach_SalesOrderHeaders(ByVal entity As SalesOrderHeader)
Me.SendPropertyChanging
entity.Contact = Me
End Sub

Private Sub detach_SalesOrderHeaders(ByVal entity As SalesOrderHeader)
Me.SendPropertyChanging
entity.Contact = Nothing
End Sub

Private Sub attach_Employees(ByVal entity As Employee)
Me.SendPropertyChanging
entity.Contact = Me
End Sub

Private Sub detach_Employees(ByVal entity As Employee)
Me.SendPropertyChanging
entity.Contact = Nothing
End Sub

Private Sub attach_Individuals(ByVal entity As Individual)
Me.SendPropertyChanging
entity.Contact = Me
End Sub

Private Sub detach_Individuals(ByVal entity As Individual)
Me.SendPropertyChanging
entity.Contact = Nothing
End Sub
End Class
