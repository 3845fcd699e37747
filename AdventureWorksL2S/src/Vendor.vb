' Maps rows of Purchasing.Vendor to objects that notify listeners before and after any column
' value changes, and that own four child collections: product links, addresses, contacts and
' purchase order headers. Each column setter skips an equal value. Otherwise it raises
' PropertyChanging, stores the field, and raises PropertyChanged with the property name. The
' constructor builds every child set with callbacks that, on add or remove, signal a change on the
' vendor and then set or clear the child's Vendor reference. The Id key and ModifiedDate are
' produced by the database and read back when changes are submitted through LINQ to SQL.
Option Strict On
Option Explicit On



<System.Data.Linq.Mapping.TableAttribute(Name:="Purchasing.Vendor"),  _
 System.ComponentModel.DescriptionAttribute("Purchasing.Vendor: Companies from whom Adventure Works Cycles purchases parts or other good"& _ 
"s."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_Vendor_VendorID (VendorID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_Ve"& _ 
"ndor_AccountNumber (AccountNumber)")>  _
Public Class Vendor
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Holds 0 on a new instance until the database assigns the identity value; AutoSync.OnInsert
	''' reads it back after the insert, and all four associations key their children's VendorID on
	''' it.
	''' </summary>
	Private _Id As Integer
	
	Private _AccountNumber As String
	
	Private _Name As String
	
	''' <summary>
	''' Any Byte from 0 to 255 passes the setter, which checks only whether the value differs.
	''' </summary>
	Private _CreditRating As Byte
	
	Private _PreferredVendorStatus As Boolean
	
	Private _ActiveFlag As Boolean
	
	''' <summary>
	''' The only nullable column in the class, so Nothing is a valid stored value; String.Equals
	''' treats two Nothing values as equal and raises no events for them.
	''' </summary>
	Private _PurchasingWebServiceURL As String
	
	Private _ModifiedDate As Date
	
	Private _ProductVendors As System.Data.Linq.EntitySet(Of ProductVendor)
	
	Private _VendorAddresses As System.Data.Linq.EntitySet(Of VendorAddress)
	
	Private _VendorContacts As System.Data.Linq.EntitySet(Of VendorContact)
	
	Private _PurchaseOrderHeaders As System.Data.Linq.EntitySet(Of PurchaseOrderHeader)
	
	''' <summary>
	''' Each set exists before any caller can reach it, so collection properties are never Nothing
	''' on a new vendor and their callbacks are bound to this instance.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._ProductVendors = New System.Data.Linq.EntitySet(Of ProductVendor)(AddressOf Me.attach_ProductVendors, AddressOf Me.detach_ProductVendors)
		Me._VendorAddresses = New System.Data.Linq.EntitySet(Of VendorAddress)(AddressOf Me.attach_VendorAddresses, AddressOf Me.detach_VendorAddresses)
		Me._VendorContacts = New System.Data.Linq.EntitySet(Of VendorContact)(AddressOf Me.attach_VendorContacts, AddressOf Me.detach_VendorContacts)
		Me._PurchaseOrderHeaders = New System.Data.Linq.EntitySet(Of PurchaseOrderHeader)(AddressOf Me.attach_PurchaseOrderHeaders, AddressOf Me.detach_PurchaseOrderHeaders)
	End Sub
	
	<System.Data.Linq.Mapping.ColumnAttribute(Name:="VendorID", Storage:="_Id", AutoSync:=System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
	 System.ComponentModel.DescriptionAttribute("Purchasing.Vendor.VendorID: Primary key for Vendor records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_Vendor_VendorID (VendorID)")>  _
	Public Property Id() As Integer
		Get
			Return Me._Id
		End Get
		Set
			' Setting Id to 5 when it already holds 5 raises nothing; setting it to 6 raises
			' PropertyChanging, stores 6, then raises PropertyChanged with "Id".
			If ((Me._Id = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Id = value
				Me.SendPropertyChanged("Id")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AccountNumber", DbType:="nvarchar(15) NOT NULL", CanBeNull:=false),  _
	 System.ComponentModel.DescriptionAttribute("Purchasing.Vendor.AccountNumber: Vendor account (identification) number."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_Vendor_Accou"& _ 
	"ntNumber (AccountNumber)")>  _
	Public Property AccountNumber() As String
		Get
			Return Me._AccountNumber
		End Get
		Set
			' The comparison is ordinal and case-sensitive, so changing an account number only in
			' letter case still counts as a change and fires both events.
			If (String.Equals(Me._AccountNumber, value) = false) Then
				Me.SendPropertyChanging
				Me._AccountNumber = value
				Me.SendPropertyChanged("AccountNumber")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
	 System.ComponentModel.DescriptionAttribute("Purchasing.Vendor.Name: Company name.")>  _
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
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreditRating", DbType:="tinyint NOT NULL"),  _
	 System.ComponentModel.DescriptionAttribute("Purchasing.Vendor.CreditRating: 1 = Superior, 2 = Excellent, 3 = Above average, 4 = Averag"& _ 
	"e, 5 = Below average")>  _
	Public Property CreditRating() As Byte
		Get
			Return Me._CreditRating
		End Get
		Set
			If ((Me._CreditRating = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CreditRating = value
				Me.SendPropertyChanged("CreditRating")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PreferredVendorStatus", DbType:="bit NOT NULL"),  _
	 System.ComponentModel.DescriptionAttribute("Purchasing.Vendor.PreferredVendorStatus: 0 = Do not use if another vendor is available. 1 "& _ 
	"= Preferred over other vendors supplying the same product.")>  _
	Public Property PreferredVendorStatus() As Boolean
		Get
			Return Me._PreferredVendorStatus
		End Get
		Set
			' Assigning True over True raises nothing, so a binding that rewrites the same value
			' does not produce change notifications.
			If ((Me._PreferredVendorStatus = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._PreferredVendorStatus = value
				Me.SendPropertyChanged("PreferredVendorStatus")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ActiveFlag", DbType:="bit NOT NULL"),  _
	 System.ComponentModel.DescriptionAttribute("Purchasing.Vendor.ActiveFlag: 0 = Vendor no longer used. 1 = Vendor is actively used.")>  _
	Public Property ActiveFlag() As Boolean
		Get
			Return Me._ActiveFlag
		End Get
		Set
			If ((Me._ActiveFlag = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ActiveFlag = value
				Me.SendPropertyChanged("ActiveFlag")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PurchasingWebServiceURL", DbType:="nvarchar(1024)"),  _
	 System.ComponentModel.DescriptionAttribute("Purchasing.Vendor.PurchasingWebServiceURL: Vendor URL.")>  _
	Public Property PurchasingWebServiceURL() As String
		Get
			Return Me._PurchasingWebServiceURL
		End Get
		Set
			If (String.Equals(Me._PurchasingWebServiceURL, value) = false) Then
				Me.SendPropertyChanging
				Me._PurchasingWebServiceURL = value
				Me.SendPropertyChanged("PurchasingWebServiceURL")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Database-generated like Id, but AutoSync.Always refreshes it after every insert and update,
	''' so a value set here is replaced by the database's once changes are submitted.
	''' </summary>
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
	 System.ComponentModel.DescriptionAttribute("Purchasing.Vendor.ModifiedDate: Date and time the record was last updated.")>  _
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
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="Vendor_ProductVendor", Storage:="_ProductVendors", ThisKey:="Id", OtherKey:="VendorID")>  _
	Public Property ProductVendors() As System.Data.Linq.EntitySet(Of ProductVendor)
		Get
			Return Me._ProductVendors
		End Get
		Set
			' Assign refills the existing set rather than swapping the field, so the attach and
			' detach callbacks bound in the constructor still run for the new items.
			Me._ProductVendors.Assign(value)
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="Vendor_VendorAddress", Storage:="_VendorAddresses", ThisKey:="Id", OtherKey:="VendorID")>  _
	Public Property VendorAddresses() As System.Data.Linq.EntitySet(Of VendorAddress)
		Get
			Return Me._VendorAddresses
		End Get
		Set
			Me._VendorAddresses.Assign(value)
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="Vendor_VendorContact", Storage:="_VendorContacts", ThisKey:="Id", OtherKey:="VendorID")>  _
	Public Property VendorContacts() As System.Data.Linq.EntitySet(Of VendorContact)
		Get
			Return Me._VendorContacts
		End Get
		Set
			Me._VendorContacts.Assign(value)
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="Vendor_PurchaseOrderHeader", Storage:="_PurchaseOrderHeaders", ThisKey:="Id", OtherKey:="VendorID")>  _
	Public Property PurchaseOrderHeaders() As System.Data.Linq.EntitySet(Of PurchaseOrderHeader)
		Get
			Return Me._PurchaseOrderHeaders
		End Get
		Set
			Me._PurchaseOrderHeaders.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Shared by all Vendor instances and every raise; its empty property name means
	''' PropertyChanging reports only that some property is changing, never which one.
	''' </summary>
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' The handler check skips the raise when nothing listens. Every setter and association
	''' callback routes through here, and derived classes may override it.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Builds new args per call carrying the name the setter passes, for example "CreditRating", so
	''' listeners can react to that property alone.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Called as an item is added to ProductVendors: the vendor signals a pending change first,
	''' then points the item's Vendor at itself so the child side matches the set.
	''' </summary>
	Private Sub attach_ProductVendors(ByVal entity As ProductVendor)
		Me.SendPropertyChanging
		entity.Vendor = Me
	End Sub
	
	''' <summary>
	''' Called on removal from ProductVendors; it clears the item's Vendor reference after
	''' signalling, so the item no longer names this vendor.
	''' </summary>
	Private Sub detach_ProductVendors(ByVal entity As ProductVendor)
		Me.SendPropertyChanging
		entity.Vendor = Nothing
	End Sub
	
	''' <summary>
	''' The address and contact callbacks keep the same order: signal on the vendor first, then set
	''' or clear the child's Vendor reference.
	''' </summary>
	Private Sub attach_VendorAddresses(ByVal entity As VendorAddress)
		Me.SendPropertyChanging
		entity.Vendor = Me
	End Sub
	
	Private Sub detach_VendorAddresses(ByVal entity As VendorAddress)
		Me.SendPropertyChanging
		entity.Vendor = Nothing
	End Sub
	
	Private Sub attach_VendorContacts(ByVal entity As VendorContact)
		Me.SendPropertyChanging
		entity.Vendor = Me
	End Sub
	
	Private Sub detach_VendorContacts(ByVal entity As VendorContact)
		Me.SendPropertyChanging
		entity.Vendor = Nothing
	End Sub
	
	''' <summary>
	''' A header added to PurchaseOrderHeaders ends up here, and its Vendor is pointed at this
	''' instance after the change signal.
	''' </summary>
	Private Sub attach_PurchaseOrderHeaders(ByVal entity As PurchaseOrderHeader)
		Me.SendPropertyChanging
		entity.Vendor = Me
	End Sub
	
	Private Sub detach_PurchaseOrderHeaders(ByVal entity As PurchaseOrderHeader)
		Me.SendPropertyChanging
		entity.Vendor = Nothing
	End Sub
End Class
