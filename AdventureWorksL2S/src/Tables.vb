' Maps three database tables (shopping cart items, a product-to-document cross reference and
' product inventory) to LINQ to SQL entity classes that a DataContext can query and track. Each
' class keeps column values in private fields and exposes them through properties whose setters
' skip unchanged values, raise PropertyChanging before the write and PropertyChanged after it.
' Each foreign key is kept in step with an EntityRef holding the related entity. Assigning the
' entity property updates both the key field and the related entity's child collection, while
' assigning the key directly is refused once the reference has been loaded or assigned. Columns
' marked IsDbGenerated are produced by the database and read back according to their AutoSync
' setting.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' One row of a shopping cart, keyed by a database identity. Its ProductID column is tied to the
''' Product reference declared below.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.ShoppingCartItem"), _
 Global.System.ComponentModel.DescriptionAttribute("Sales.ShoppingCartItem: Contains online customer orders until the order is submitted or cancelled." & vbCrLf & _
   "Indexes:" & vbCrLf & _
   "PK_ShoppingCartItem_ShoppingCartItemID (ShoppingCartItemID); " & vbCrLf & _
   "IX_ShoppingCartItem_ShoppingCartID_ProductID (ShoppingCartID, ProductID)")>  _
Public Class ShoppingCartItem
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' Shared by every SendPropertyChanging call, so no arguments object is allocated per change.
	''' Its empty property name means listeners learn that the entity is about to change, not which
	''' property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _Id As Integer
	
	Private _ShoppingCartID As String
	
	Private _Quantity As Integer
	
	Private _ProductID As Integer
	
	Private _DateCreated As Date
	
	Private _ModifiedDate As Date
	
	''' <summary>
	''' Holds the Product that has been loaded or assigned. The Product property reads and writes
	''' through it, and the ProductID setter checks it before allowing a direct key change.
	''' </summary>
	Private _Product As EntityRef(Of Product)
	
	Sub New()
		MyBase.New
		' Creating the empty EntityRef here makes HasLoadedOrAssignedValue start out false, which
		' the Product and ProductID setters rely on.
		Me._Product = New EntityRef(Of Product)
	End Sub
	
	''' <summary>
	''' The identity value is generated by the database and not sent on insert. AutoSync.OnInsert
	''' copies the generated number back into _Id after the insert, so a value set here beforehand
	''' is replaced.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Id", Name:="ShoppingCartItemID", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true), _
     Global.System.ComponentModel.DescriptionAttribute("Sales.ShoppingCartItem.ShoppingCartItemID: Primary key for ShoppingCartItem records." & vbCrLf & _ 
        "PK_ShoppingCartItem_ShoppingCartItemID (ShoppingCartItemID)")>  _
	Public Property Id() As Integer
		Get
			Return Me._Id
		End Get
		Set
			' Assigning the current value again raises no events, so the change tracker is not
			' told about a no-op write.
			If ((Me._Id = value)  _
						= false) Then
				' Raised before the field is written, so a listener can still read the old value
				' and keep it as the original.
				Me.SendPropertyChanging
				Me._Id = value
				Me.SendPropertyChanged("Id")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShoppingCartID", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Global.System.ComponentModel.DescriptionAttribute("Sales.ShoppingCartItem.ShoppingCartID: Shopping cart identification number." & vbCrLf & _
        "IX_ShoppingCartItem_ShoppingCartID_ProductID (ShoppingCartID, ProductID)")>  _
	Public Property ShoppingCartID() As String
		Get
			Return Me._ShoppingCartID
		End Get
		Set
			' The shared String.Equals handles Nothing on either side: Nothing compared with
			' Nothing counts as unchanged, but Nothing compared with an empty string counts as a
			' change.
			If (String.Equals(Me._ShoppingCartID, value) = false) Then
				Me.SendPropertyChanging
				Me._ShoppingCartID = value
				Me.SendPropertyChanged("ShoppingCartID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Quantity", DbType:="int NOT NULL"), _
     Global.System.ComponentModel.DescriptionAttribute("Sales.ShoppingCartItem.Quantity: Product quantity ordered.")>  _
	Public Property Quantity() As Integer
		Get
			Return Me._Quantity
		End Get
		Set
			If ((Me._Quantity = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Quantity = value
				Me.SendPropertyChanged("Quantity")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL"), _
     Global.System.ComponentModel.DescriptionAttribute("Sales.ShoppingCartItem.ProductID: Product ordered. Foreign key to Product.ProductID." & vbCrLf & _ 
        "IX_ShoppingCartItem_ShoppingCartID_ProductID (ShoppingCartID, ProductID)")>  _
	Public Property ProductID() As Integer
		Get
			Return Me._ProductID
		End Get
		Set
			If ((Me._ProductID = value)  _
						= false) Then
				' Once the Product reference is loaded or assigned, the association owns the key,
				' and changing only the number would leave the two disagreeing. For example, after
				' setting Product to a product whose Id is 7, assigning ProductID = 8 throws;
				' assign a different Product instead.
				If Me._Product.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._ProductID = value
				Me.SendPropertyChanged("ProductID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The column is treated as database-generated and is read back after every insert and update
	''' because of AutoSync.Always. A value set through this property is replaced by what the
	''' database holds once changes are submitted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), _
     Global.System.ComponentModel.DescriptionAttribute("Sales.ShoppingCartItem.DateCreated: Date the time the record was created.")>  _
	Public Property DateCreated() As Date
		Get
			Return Me._DateCreated
		End Get
		Set
			If ((Me._DateCreated = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DateCreated = value
				Me.SendPropertyChanged("DateCreated")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Same database-generated, always-synced handling as DateCreated.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), _
     Global.System.ComponentModel.DescriptionAttribute("Sales.ShoppingCartItem.ModifiedDate: Date and time the record was last updated.")>  _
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
	''' Links ProductID on this side to Id on Product. IsForeignKey marks this class as the side
	''' that holds the key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_ShoppingCartItem", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property Product() As Product
		Get
			Return Me._Product.Entity
		End Get
		Set
			Dim previousValue As Product = Me._Product.Entity
			' Proceeds when the entity differs, or when the reference has never been loaded or
			' assigned. In that second case, even assigning Nothing to a new item marks the
			' reference as assigned and raises events.
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._Product.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' The reference is cleared before leaving the old product's collection. If
					' that removal assigns Product back to Nothing, this guard sees no change and
					' stops, so the two sides do not call each other endlessly.
					Me._Product.Entity = Nothing
					previousValue.ShoppingCartItems.Remove(Me)
				End If
				Me._Product.Entity = value
				If (Not (value) Is Nothing) Then
					' The item joins the new product's collection, and its Id is copied into the
					' field directly. Going through the ProductID setter would throw because the
					' reference is now assigned. For a product with Id 7, _ProductID becomes 7.
					value.ShoppingCartItems.Add(Me)
					Me._ProductID = value.Id
				Else
					' Clearing the reference resets the key to 0. Only a "Product" change is
					' reported; no separate "ProductID" notification is raised.
					Me._ProductID = 0
				End If
				Me.SendPropertyChanged("Product")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the hidden delegate field behind the PropertyChanging event,
		' and it is Nothing when no handler is attached.
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			' Unlike the changing notification, a new arguments object carrying the property name
			' is built for each change.
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

''' <summary>
''' Cross-reference row whose primary key is the pair (ProductID, DocumentID). Each part is also a
''' foreign key guarded by its own EntityRef.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductDocument"), _
 Global.System.ComponentModel.DescriptionAttribute("Production.ProductDocument: Cross-reference table mapping products to related product documents." & vbCrLf & _ 
   "Indexes:" & vbCrLf & _
   "PK_ProductDocument_ProductID_DocumentID (ProductID, DocumentID)")>  _
Public Class ProductDocument
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ProductID As Integer
	
	Private _DocumentID As Integer
	
	Private _ModifiedDate As Date
	
	Private _Product As EntityRef(Of Product)
	
	Private _Document As EntityRef(Of Document)
	
	Sub New()
		MyBase.New
		Me._Product = New EntityRef(Of Product)
		' Both references start empty, so either key can be set directly until its entity is
		' loaded or assigned.
		Me._Document = New EntityRef(Of Document)
	End Sub
	
	''' <summary>
	''' The first half of the composite key. When the Product property is assigned, it fills this
	''' from Product.Id.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL", IsPrimaryKey:=true), _
     Global.System.ComponentModel.DescriptionAttribute("Production.ProductDocument.ProductID: Product identification number. Foreign key to Product."& _ 
        "ProductID." & vbCrLf & _
        "PK_ProductDocument_ProductID_DocumentID (ProductID, DocumentID)")>  _
	Public Property ProductID() As Integer
		Get
			Return Me._ProductID
		End Get
		Set
			If ((Me._ProductID = value)  _
						= false) Then
				If Me._Product.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._ProductID = value
				Me.SendPropertyChanged("ProductID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocumentID", DbType:="int NOT NULL", IsPrimaryKey:=true), _
     Global.System.ComponentModel.DescriptionAttribute("Production.ProductDocument.DocumentID: Document identification number. Foreign key to Docu"& _ 
        "ment.DocumentID." & vbCrLf & _
        "PK_ProductDocument_ProductID_DocumentID (ProductID, DocumentID)")>  _
	Public Property DocumentID() As Integer
		Get
			Return Me._DocumentID
		End Get
		Set
			If ((Me._DocumentID = value)  _
						= false) Then
				' This is the same guard as for ProductID, but it depends only on the Document
				' reference. A loaded Product does not block changes here.
				If Me._Document.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._DocumentID = value
				Me.SendPropertyChanged("DocumentID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Database-generated and re-read after each insert and update, so a value set here does not
	''' persist.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), _
     Global.System.ComponentModel.DescriptionAttribute("Production.ProductDocument.ModifiedDate: Date and time the record was last updated.")>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_ProductDocument", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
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
					' The row leaves the old product's ProductDocuments collection. Its membership
					' in the Document side's collection is unaffected.
					previousValue.ProductDocuments.Remove(Me)
				End If
				Me._Product.Entity = value
				If (Not (value) Is Nothing) Then
					value.ProductDocuments.Add(Me)
					Me._ProductID = value.Id
				Else
					Me._ProductID = 0
				End If
				Me.SendPropertyChanged("Product")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_ProductDocument", Storage:="_Document", ThisKey:="DocumentID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property Document() As Document
		Get
			Return Me._Document.Entity
		End Get
		Set
			Dim previousValue As Document = Me._Document.Entity
			' Mirrors the Product setter: it moves this row between Document.ProductDocuments
			' collections and writes DocumentID directly from Document.Id.
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._Document.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Document.Entity = Nothing
					previousValue.ProductDocuments.Remove(Me)
				End If
				Me._Document.Entity = value
				If (Not (value) Is Nothing) Then
					value.ProductDocuments.Add(Me)
					Me._DocumentID = value.Id
				Else
					' With no document assigned, the DocumentID half of the key falls back to 0.
					Me._DocumentID = 0
				End If
				Me.SendPropertyChanged("Document")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

''' <summary>
''' Stock of one product at one location, keyed by the pair (ProductID, LocationID). Both parts are
''' foreign keys kept in step with Product and Location references.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductInventory"), _
 Global.System.ComponentModel.DescriptionAttribute("Production.ProductInventory: Product inventory information." & vbCrLf & _ 
   "Indexes:" & vbCrLf & _
   "PK_ProductInventory_ProductID_LocationID (ProductID, LocationID)")>  _
Public Class ProductInventory
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ProductID As Integer
	
	''' <summary>
	''' Held as Short to match the smallint column. The Location setter copies Location.Id into this
	''' field.
	''' </summary>
	Private _LocationID As Short
	
	Private _Shelf As String
	
	''' <summary>
	''' Byte matches tinyint, so a bin number ranges from 0 to 255.
	''' </summary>
	Private _Bin As Byte
	
	''' <summary>
	''' Short matches smallint, so a quantity outside -32768 to 32767 cannot be stored in this
	''' field.
	''' </summary>
	Private _Quantity As Short
	
	Private _Rowguid As Guid
	
	Private _ModifiedDate As Date
	
	Private _Location As EntityRef(Of Location)
	
	Private _Product As EntityRef(Of Product)
	
	Sub New()
		MyBase.New
		Me._Location = New EntityRef(Of Location)
		' Both references start empty, so the key fields can be set directly until their entities
		' are loaded or assigned.
		Me._Product = New EntityRef(Of Product)
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL", IsPrimaryKey:=true), _
     Global.System.ComponentModel.DescriptionAttribute("Production.ProductInventory.ProductID: Product identification number. Foreign key to Produc"& _ 
        "t.ProductID." & vbCrLf & _
        "PK_ProductInventory_ProductID_LocationID (ProductID, LocationID)")>  _
	Public Property ProductID() As Integer
		Get
			Return Me._ProductID
		End Get
		Set
			If ((Me._ProductID = value)  _
						= false) Then
				If Me._Product.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._ProductID = value
				Me.SendPropertyChanged("ProductID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationID", DbType:="smallint NOT NULL", IsPrimaryKey:=true), _
     Global.System.ComponentModel.DescriptionAttribute("Production.ProductInventory.LocationID: Inventory location identification number. Foreign k"& _ 
        "ey to Location.LocationID. " & vbCrLf & _
        "PK_ProductInventory_ProductID_LocationID (ProductID, LocationID)")>  _
	Public Property LocationID() As Short
		Get
			Return Me._LocationID
		End Get
		Set
			If ((Me._LocationID = value)  _
						= false) Then
				' Once a Location has been loaded or assigned, the key must be changed through the
				' Location property instead.
				If Me._Location.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._LocationID = value
				Me.SendPropertyChanged("LocationID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Mapped as non-nullable, although the setter itself accepts Nothing.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shelf", DbType:="nvarchar(10) NOT NULL", CanBeNull:=false), _
     Global.System.ComponentModel.DescriptionAttribute("Production.ProductInventory.Shelf: Storage compartment within an inventory location.")>  _
	Public Property Shelf() As String
		Get
			Return Me._Shelf
		End Get
		Set
			If (String.Equals(Me._Shelf, value) = false) Then
				Me.SendPropertyChanging
				Me._Shelf = value
				Me.SendPropertyChanged("Shelf")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Bin", DbType:="tinyint NOT NULL"), _
     Global.System.ComponentModel.DescriptionAttribute("Production.ProductInventory.Bin: Storage container on a shelf in an inventory location.")>  _
	Public Property Bin() As Byte
		Get
			Return Me._Bin
		End Get
		Set
			If ((Me._Bin = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Bin = value
				Me.SendPropertyChanged("Bin")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Quantity", DbType:="smallint NOT NULL"), _
     Global.System.ComponentModel.DescriptionAttribute("Production.ProductInventory.Quantity: Quantity of products in the inventory location.")>  _
	Public Property Quantity() As Short
		Get
			Return Me._Quantity
		End Get
		Set
			If ((Me._Quantity = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Quantity = value
				Me.SendPropertyChanged("Quantity")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The rowguid value is generated by the database and read back after every insert and update.
	''' A Guid set here is replaced by what the database holds.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true), _
     Global.System.ComponentModel.DescriptionAttribute("Production.ProductInventory.rowguid: ROWGUIDCOL number uniquely identifying the record. Us"& _ 
        "ed to support a merge replication sample.")>  _
	Public Property Rowguid() As Guid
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), _
     Global.System.ComponentModel.DescriptionAttribute("Production.ProductInventory.ModifiedDate: Date and time the record was last updated.")>  _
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
	''' Links LocationID to Location.Id. The setter below keeps Location.ProductInventories and
	''' LocationID consistent.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Location_ProductInventory", Storage:="_Location", ThisKey:="LocationID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property Location() As Location
		Get
			Return Me._Location.Entity
		End Get
		Set
			Dim previousValue As Location = Me._Location.Entity
			If ((Object.Equals(previousValue, value)  _
						= false)  _
						OrElse (Me._Location.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' The reference is cleared before leaving the old location's collection, so a
					' callback that assigns Location back to Nothing finds no change and stops.
					Me._Location.Entity = Nothing
					previousValue.ProductInventories.Remove(Me)
				End If
				Me._Location.Entity = value
				If (Not (value) Is Nothing) Then
					value.ProductInventories.Add(Me)
					' The field is written directly because the LocationID setter would throw now
					' that the reference is assigned.
					Me._LocationID = value.Id
				Else
					Me._LocationID = 0
				End If
				Me.SendPropertyChanged("Location")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Same pattern as Location, applied to Product.Id and Product.ProductInventories.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_ProductInventory", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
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
					previousValue.ProductInventories.Remove(Me)
				End If
				Me._Product.Entity = value
				If (Not (value) Is Nothing) Then
					value.ProductInventories.Add(Me)
					Me._ProductID = value.Id
				Else
					' Clearing the product resets ProductID to 0 while LocationID keeps its value.
					Me._ProductID = 0
				End If
				Me.SendPropertyChanged("Product")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' Skips raising the event when no handler is attached. The shared empty-name arguments are
		' reused for every change.
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			' The property name passed by each setter tells listeners which value changed.
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
