' Maps one line of a sales order to a LINQ to SQL entity whose key is the pair (SalesOrderID, Id),
' with references to its order header and to a special-offer/product pair. Each foreign-key column
' can be written directly only while its reference is neither loaded nor assigned; after that the
' key follows the reference, whose setter updates both the key fields and the other side's
' SalesOrderDetails set. Id, LineTotal, Rowguid and ModifiedDate come from the database and are
' read back after saves. Setters raise PropertyChanging before and PropertyChanged after a write,
' and only when the value differs.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping



<Table(Name:="Sales.SalesOrderDetail"),  _
 Description("Sales.SalesOrderDetail: Individual products associated with a specific sales order. See SalesOrderHeader." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &  _
    "PK_SalesOrderDetail_SalesOrderID_SalesOrderDetailID (SalesOrderID, SalesOrderDet" & _ 
    "ailID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_SalesOrderDetail_rowguid (rowguid); " &  _
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_SalesOrderDetail_ProductID (ProductID)")>  _
Public Class SalesOrderDetail
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' Shared by all instances; the empty name signals a coming change without naming the member
    ''' and spares an allocation per write.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _SalesOrderID As Integer
    
    Private _Id As Integer
    
    Private _CarrierTrackingNumber As String
    
    Private _OrderQty As Short
    
    Private _ProductID As Integer
    
    Private _SpecialOfferID As Integer
    
    Private _UnitPrice As Decimal
    
    Private _UnitPriceDiscount As Decimal
    
    Private _LineTotal As Decimal
    
    Private _Rowguid As System.Guid
    
    Private _ModifiedDate As Date
    
    ''' <summary>
    ''' Holds the header reference; while it is neither loaded nor assigned, SalesOrderID may still
    ''' be written directly.
    ''' </summary>
    Private _SalesOrderHeader As EntityRef(Of SalesOrderHeader)
    
    ''' <summary>
    ''' Holds the special-offer product reference, which governs both ProductID and SpecialOfferID
    ''' because its association uses the two columns together.
    ''' </summary>
    Private _SpecialOfferProduct As EntityRef(Of SpecialOfferProduct)
    
    Public Sub New()
        MyBase.New
        ' Fresh references start with HasLoadedOrAssignedValue false, which is what lets the key
        ' setters below run before any header or offer product is attached.
        Me._SalesOrderHeader = New EntityRef(Of SalesOrderHeader)
        Me._SpecialOfferProduct = New EntityRef(Of SpecialOfferProduct)
    End Sub
    
    <Column(Storage:="_SalesOrderID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     Description("Sales.SalesOrderDetail.SalesOrderID: Primary key. Foreign key to SalesOrderHeader.SalesOrderID." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_SalesOrderDetail_SalesOrderID_SalesOrderDetailID (SalesOrderID, SalesOrderDet" & _ 
        "ailID)")>  _
    Public Property SalesOrderID() As Integer
        Get
            Return Me._SalesOrderID
        End Get
        Set
            If ((Me._SalesOrderID = value)  _
                        = false) Then
                ' Once a header is loaded or assigned the key must change through the
                ' SalesOrderHeader property, which keeps this field and the header's collection
                ' consistent; a direct write throws ForeignKeyReferenceAlreadyHasValueException
                ' instead, while writing the same value again never reaches this check.
                If Me._SalesOrderHeader.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._SalesOrderID = value
                Me.SendPropertyChanged("SalesOrderID")
            End If
        End Set
    End Property
    
    <Column(Name:="SalesOrderDetailID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
     Description("Sales.SalesOrderDetail.SalesOrderDetailID: Primary key. One incremental u" & _ 
        "nique number per product sold." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_SalesOrderDetail_SalesOrderID_SalesOrderDet" & _ 
        "ailID (SalesOrderID, SalesOrderDetailID)")>  _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set
            ' The column is an identity marked AutoSync.OnInsert, so the database assigns the
            ' number on insert and it is read back into this field then.
            If ((Me._Id = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    <Column(Storage:="_CarrierTrackingNumber", DbType:="nvarchar(25)"),  _
     Description("Sales.SalesOrderDetail.CarrierTrackingNumber: Shipment tracking number sup" & _ 
        "plied by the shipper.")>  _
    Public Property CarrierTrackingNumber() As String
        Get
            Return Me._CarrierTrackingNumber
        End Get
        Set
            ' The column allows nulls, so Nothing is a valid value and assigning Nothing over
            ' Nothing raises no events.
            If String.Equals(Me._CarrierTrackingNumber, value) = false Then
                Me.SendPropertyChanging
                Me._CarrierTrackingNumber = value
                Me.SendPropertyChanged("CarrierTrackingNumber")
            End If
        End Set
    End Property
    
    <Column(Storage:="_OrderQty", DbType:="smallint NOT NULL"),  _
     Description("Sales.SalesOrderDetail.OrderQty: Quantity ordered per product.")>  _
    Public Property OrderQty() As Short
        Get
            Return Me._OrderQty
        End Get
        Set
            ' Short matches smallint, so quantities are limited to -32768 through 32767; the
            ' database's LineTotal is computed from this value.
            If ((Me._OrderQty = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._OrderQty = value
                Me.SendPropertyChanged("OrderQty")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ProductID", DbType:="int NOT NULL"),  _
     Description("Sales.SalesOrderDetail.ProductID: Product sold to customer. Foreign key to P" & _ 
        "roduct.ProductID." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_SalesOrderDetail_ProductID (ProductID)")>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If ((Me._ProductID = value)  _
                        = false) Then
                ' ProductID is one half of the SpecialOfferProduct key, so it is guarded by that
                ' reference; once the offer product is loaded or assigned, change it through
                ' SpecialOfferProduct.
                If Me._SpecialOfferProduct.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ProductID = value
                Me.SendPropertyChanged("ProductID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_SpecialOfferID", DbType:="int NOT NULL"),  _
     Description("Sales.SalesOrderDetail.SpecialOfferID: Promotional code. Foreign key to Sp" & _ 
        "ecialOffer.SpecialOfferID.")>  _
    Public Property SpecialOfferID() As Integer
        Get
            Return Me._SpecialOfferID
        End Get
        Set
            If ((Me._SpecialOfferID = value)  _
                        = false) Then
                ' Same guard as ProductID: both columns belong to the one SpecialOfferProduct
                ' association, so either write throws once that reference is loaded or assigned.
                If Me._SpecialOfferProduct.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._SpecialOfferID = value
                Me.SendPropertyChanged("SpecialOfferID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_UnitPrice", DbType:="money NOT NULL"),  _
     Description("Sales.SalesOrderDetail.UnitPrice: Selling price of a single product.")>  _
    Public Property UnitPrice() As Decimal
        Get
            Return Me._UnitPrice
        End Get
        Set
            ' The money column keeps four decimal places, whatever precision the Decimal here
            ' carries.
            If (Me._UnitPrice <> value) Then
                Me.SendPropertyChanging
                Me._UnitPrice = value
                Me.SendPropertyChanged("UnitPrice")
            End If
        End Set
    End Property
    
    <Column(Storage:="_UnitPriceDiscount", DbType:="money NOT NULL"),  _
     Description("Sales.SalesOrderDetail.UnitPriceDiscount: Discount amount.")>  _
    Public Property UnitPriceDiscount() As Decimal
        Get
            Return Me._UnitPriceDiscount
        End Get
        Set
            If (Me._UnitPriceDiscount <> value) Then
                Me.SendPropertyChanging
                Me._UnitPriceDiscount = value
                Me.SendPropertyChanged("UnitPriceDiscount")
            End If
        End Set
    End Property
    
    <Column(Storage:="_LineTotal", AutoSync:=AutoSync.Always, DbType:="decimal(38,6) NOT NULL", IsDbGenerated:=true),  _
     Description("Sales.SalesOrderDetail.LineTotal: Per product subtotal. Computed as UnitPri" & _ 
        "ce * (1 - UnitPriceDiscount) * OrderQty.")>  _
    Public Property LineTotal() As Decimal
        Get
            Return Me._LineTotal
        End Get
        Set
            ' The database computes this as UnitPrice * (1 - UnitPriceDiscount) * OrderQty, e.g.
            ' 20.00 * (1 - 0.10) * 3 = 54.00, and AutoSync.Always reads it back after each insert
            ' and update; until then it keeps the last value read, even if those three fields
            ' changed locally.
            If (Me._LineTotal <> value) Then
                Me.SendPropertyChanging
                Me._LineTotal = value
                Me.SendPropertyChanged("LineTotal")
            End If
        End Set
    End Property
    
    <Column(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),  _
     Description("Sales.SalesOrderDetail.rowguid: ROWGUIDCOL number uniquely identifying the " & _ 
        "record. Used to support a merge replication sample." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_SalesOrderDetail_rowguid (rowguid)")>  _
    Public Property Rowguid() As System.Guid
        Get
            Return Me._Rowguid
        End Get
        Set
            ' Supplied by the database and, through AutoSync.Always, refreshed after every insert
            ' and update.
            If (Me._Rowguid = value)  _
                        = false Then
                Me.SendPropertyChanging
                Me._Rowguid = value
                Me.SendPropertyChanged("Rowguid")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Description("Sales.SalesOrderDetail.ModifiedDate: Date and time the record was last upda" & _ 
        "ted.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            ' Same database-supplied, always-resynced pattern as Rowguid.
            If (Me._ModifiedDate <> value) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    <Association(Name:="SalesOrderHeader_SalesOrderDetail", Storage:="_SalesOrderHeader", ThisKey:="SalesOrderID", OtherKey:="SalesOrderID", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)>  _
    Public Property SalesOrderHeader() As SalesOrderHeader
        Get
            Return Me._SalesOrderHeader.Entity
        End Get
        Set
            Dim previousValue As SalesOrderHeader = Me._SalesOrderHeader.Entity
            ' Proceeds when the header differs or when nothing has been loaded or assigned yet, so
            ' even assigning Nothing to a fresh detail marks the reference as assigned and from
            ' then on blocks direct writes to SalesOrderID.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._SalesOrderHeader.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' Clearing the reference before removing this detail from the old header's set
                    ' means that, if the removal calls back into this setter with Nothing, the
                    ' values already match and the call returns without recursing.
                    Me._SalesOrderHeader.Entity = Nothing
                    previousValue.SalesOrderDetails.Remove(Me)
                End If
                Me._SalesOrderHeader.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Adding to the new header's set likewise finds the reference already in
                    ' place, and the key is then copied from the header; e.g. moving a line to
                    ' order 43659 sets SalesOrderID to 43659.
                    value.SalesOrderDetails.Add(Me)
                    Me._SalesOrderID = value.SalesOrderID
                Else
                    ' With no header the key falls back to 0; DeleteOnNull in the mapping makes
                    ' LINQ to SQL delete this detail on submit rather than save it without an
                    ' order.
                    Me._SalesOrderID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("SalesOrderHeader")
            End If
        End Set
    End Property
    
    <Association(Name:="SpecialOfferProduct_SalesOrderDetail", Storage:="_SpecialOfferProduct", ThisKey:="SpecialOfferID,ProductID", OtherKey:="SpecialOfferID,ProductID", IsForeignKey:=true)>  _
    Public Property SpecialOfferProduct() As SpecialOfferProduct
        Get
            Return Me._SpecialOfferProduct.Entity
        End Get
        Set
            Dim previousValue As SpecialOfferProduct = Me._SpecialOfferProduct.Entity
            ' Same entry test as SalesOrderHeader: a change of offer product, or the first
            ' assignment of any value.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._SpecialOfferProduct.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._SpecialOfferProduct.Entity = Nothing
                    previousValue.SalesOrderDetails.Remove(Me)
                End If
                Me._SpecialOfferProduct.Entity = value
                If (Not (value) Is Nothing) Then
                    value.SalesOrderDetails.Add(Me)
                    ' Both halves of the composite key are copied, e.g. an offer product with
                    ' SpecialOfferID 2 and ProductID 707 sets those two fields to 2 and 707.
                    Me._SpecialOfferID = value.SpecialOfferID
                    Me._ProductID = value.ProductID
                Else
                    ' This association has no DeleteOnNull, so clearing it only zeroes both keys
                    ' and the detail stays in place.
                    Me._SpecialOfferID = CType(Nothing, Integer)
                    Me._ProductID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("SpecialOfferProduct")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' The check avoids building an arguments object when nobody is listening.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
