Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<System.Data.Linq.Mapping.TableAttribute(Name:="Purchasing.ShipMethod"),  _
 System.ComponentModel.Description("Purchasing.ShipMethod: Shipping company lookup table."&Chr(13)&Chr(10)&"Indexes:"&Chr(13)&Chr(10)&"PK_ShipMethod_ShipMethodID (ShipMethodID); "&Chr(13)&Chr(10)&"AK_ShipMethod_Name (Name); "&Chr(13)&Chr(10)&"AK_ShipMethod_rowguid (rowguid)")>  _
Public Class ShipMethod
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _Id As Integer
    
    Private _Name As String
    
    Private _ShipBase As Decimal
    
    Private _ShipRate As Decimal
    
    Private _Rowguid As System.Guid
    
    Private _ModifiedDate As Date
    
    Private _PurchaseOrderHeaders As EntitySet(Of PurchaseOrderHeader)
    
    Private _SalesOrderHeaders As EntitySet(Of SalesOrderHeader)
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")>  _
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")>  _
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
        Me._PurchaseOrderHeaders = New EntitySet(Of PurchaseOrderHeader)(AddressOf Me.attach_PurchaseOrderHeaders, AddressOf Me.detach_PurchaseOrderHeaders)
        Me._SalesOrderHeaders = New EntitySet(Of SalesOrderHeader)(AddressOf Me.attach_SalesOrderHeaders, AddressOf Me.detach_SalesOrderHeaders)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ShipMethodID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
     System.ComponentModel.Description("Purchasing.ShipMethod.ShipMethodID: Primary key for ShipMethod records."&Chr(13)&Chr(10)&"PK_ShipMethod_ShipMethodID (ShipMethodID)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
     System.ComponentModel.Description("Purchasing.ShipMethod.Name: Shipping company name."&Chr(13)&Chr(10)&"AK_ShipMethod_Name (Name)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipBase", DbType:="money NOT NULL"),  _
     System.ComponentModel.Description("Purchasing.ShipMethod.ShipBase: Minimum shipping charge.")>  _
    Public Property ShipBase() As Decimal
        Get
            Return Me._ShipBase
        End Get
        Set
            If ((Me._ShipBase = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ShipBase = value
                Me.SendPropertyChanged("ShipBase")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipRate", DbType:="money NOT NULL"),  _
     System.ComponentModel.Description("Purchasing.ShipMethod.ShipRate: Shipping charge per pound.")>  _
    Public Property ShipRate() As Decimal
        Get
            Return Me._ShipRate
        End Get
        Set
            If ((Me._ShipRate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ShipRate = value
                Me.SendPropertyChanged("ShipRate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),  _
     System.ComponentModel.Description("Purchasing.ShipMethod.rowguid: ROWGUIDCOL number uniquely identifying the record. Use"& _ 
        "d to support a merge replication sample."&Chr(13)&Chr(10)&"AK_ShipMethod_rowguid (rowguid)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     System.ComponentModel.Description("Purchasing.ShipMethod.ModifiedDate: Date and time the record was last updated.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ShipMethod_PurchaseOrderHeader", Storage:="_PurchaseOrderHeaders", ThisKey:="Id", OtherKey:="ShipMethodID")>  _
    Public Property PurchaseOrderHeaders() As EntitySet(Of PurchaseOrderHeader)
        Get
            Return Me._PurchaseOrderHeaders
        End Get
        Set
            Me._PurchaseOrderHeaders.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ShipMethod_SalesOrderHeader", Storage:="_SalesOrderHeaders", ThisKey:="Id", OtherKey:="ShipMethodID")>  _
    Public Property SalesOrderHeaders() As EntitySet(Of SalesOrderHeader)
        Get
            Return Me._SalesOrderHeaders
        End Get
        Set
            Me._SalesOrderHeaders.Assign(value)
        End Set
    End Property
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_PurchaseOrderHeaders(ByVal entity As PurchaseOrderHeader)
        Me.SendPropertyChanging
        entity.ShipMethod = Me
    End Sub
    
    Private Sub detach_PurchaseOrderHeaders(ByVal entity As PurchaseOrderHeader)
        Me.SendPropertyChanging
        entity.ShipMethod = Nothing
    End Sub
    
    Private Sub attach_SalesOrderHeaders(ByVal entity As SalesOrderHeader)
        Me.SendPropertyChanging
        entity.ShipMethod = Me
    End Sub
    
    Private Sub detach_SalesOrderHeaders(ByVal entity As SalesOrderHeader)
        Me.SendPropertyChanging
        entity.ShipMethod = Nothing
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductCostHistory"),  _
 System.ComponentModel.Description("Production.ProductCostHistory: Changes in the cost of a product over time."&Chr(13)&Chr(10)&"Indexes:"&Chr(13)&Chr(10)&"PK_ProductCostHistory_ProductID_StartDate (ProductID, StartDate)")>  _
Public Class ProductCostHistory
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _ProductID As Integer
    
    Private _StartDate As Date
    
    Private _EndDate As Global.System.Nullable(Of Date)
    
    Private _StandardCost As Decimal
    
    Private _ModifiedDate As Date
    
    Private _Product As EntityRef(Of Product)
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")>  _
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")>  _
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
        Me._Product = CType(Nothing,EntityRef(Of Product))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     System.ComponentModel.Description("Production.ProductCostHistory.ProductID: Product identification number. Foreign key "& _ 
        "to Product.ProductID"&Chr(13)&Chr(10)&"PK_ProductCostHistory_ProductID_StartDate (ProductID, StartDate)")>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If ((Me._ProductID = value)  _
                        = false) Then
                If Me._Product.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ProductID = value
                Me.SendPropertyChanged("ProductID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StartDate", DbType:="datetime NOT NULL", IsPrimaryKey:=true),  _
     System.ComponentModel.Description("Production.ProductCostHistory.StartDate: Product cost start date."&Chr(13)&Chr(10)&"PK_Pr"& _ 
        "oductCostHistory_ProductID_StartDate (ProductID, StartDate)")>  _
    Public Property StartDate() As Date
        Get
            Return Me._StartDate
        End Get
        Set
            If ((Me._StartDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._StartDate = value
                Me.SendPropertyChanged("StartDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EndDate", DbType:="datetime"),  _
     System.ComponentModel.Description("Production.ProductCostHistory.EndDate: Product cost end date.")>  _
    Public Property EndDate() As Global.System.Nullable(Of Date)
        Get
            Return Me._EndDate
        End Get
        Set
            If (Me._EndDate.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._EndDate = value
                Me.SendPropertyChanged("EndDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StandardCost", DbType:="money NOT NULL"),  _
     System.ComponentModel.Description("Production.ProductCostHistory.StandardCost: Standard cost of the product.")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     System.ComponentModel.Description("Production.ProductCostHistory.ModifiedDate: Date and time the record was last update"& _ 
        "d.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_ProductCostHistory", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Product() As Product
        Get
            Return Me._Product.Entity
        End Get
        Set
            Dim previousValue As Product = Me._Product.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Product.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((Not (previousValue) Is Nothing)  _
                            = true) Then
                    Me._Product.Entity = Nothing
                    previousValue.ProductCostHistories.Remove(Me)
                End If
                Me._Product.Entity = value
                If ((Not (value) Is Nothing)  _
                            = true) Then
                    value.ProductCostHistories.Add(Me)
                    Me._ProductID = value.Id
                Else
                    Me._ProductID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Product")
            End If
        End Set
    End Property
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductDescription"),  _
 System.ComponentModel.Description("Production.ProductDescription: Product descriptions in several languages."&Chr(13)&Chr(10)&"Indexes:"&Chr(13)&Chr(10)&"PK_ProductDescription_ProductDescriptionID (ProductDe"& _ 
    "scriptionID); "&Chr(13)&Chr(10)&"AK_ProductDescription_rowguid (rowguid)")>  _
Public Class ProductDescription
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _Id As Integer
    
    Private _Description As String
    
    Private _Rowguid As System.Guid
    
    Private _ModifiedDate As Date
    
    Private _ProductModelProductDescriptionCultures As EntitySet(Of ProductModelProductDescriptionCulture)
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")>  _
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")>  _
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
        Me._ProductModelProductDescriptionCultures = New EntitySet(Of ProductModelProductDescriptionCulture)(AddressOf Me.attach_ProductModelProductDescriptionCultures, AddressOf Me.detach_ProductModelProductDescriptionCultures)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ProductDescriptionID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
     System.ComponentModel.Description("Production.ProductDescription.ProductDescriptionID: Primary key for ProductDescripti"& _ 
        "on records."&Chr(13)&Chr(10)&"PK_ProductDescription_ProductDescriptionID (ProductDescriptionID)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="nvarchar(400) NOT NULL", CanBeNull:=false),  _
     System.ComponentModel.Description("Production.ProductDescription.Description: Description of the product.")>  _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set
            If (String.Equals(Me._Description, value) = false) Then
                Me.SendPropertyChanging
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),  _
     System.ComponentModel.Description("Production.ProductDescription.rowguid: ROWGUIDCOL number uniquely identifying the re"& _ 
        "cord. Used to support a merge replication sample."&Chr(13)&Chr(10)&"AK_ProductD"& _ 
        "escription_rowguid (rowguid)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     System.ComponentModel.Description("Production.ProductDescription.ModifiedDate: Date and time the record was last update"& _ 
        "d.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ProductDescription_ProductModelProductDescriptionCulture", Storage:="_ProductModelProductDescriptionCultures", ThisKey:="Id", OtherKey:="ProductDescriptionID")>  _
    Public Property ProductModelProductDescriptionCultures() As EntitySet(Of ProductModelProductDescriptionCulture)
        Get
            Return Me._ProductModelProductDescriptionCultures
        End Get
        Set
            Me._ProductModelProductDescriptionCultures.Assign(value)
        End Set
    End Property
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_ProductModelProductDescriptionCultures(ByVal entity As ProductModelProductDescriptionCulture)
        Me.SendPropertyChanging
        entity.ProductDescription = Me
    End Sub
    
    Private Sub detach_ProductModelProductDescriptionCultures(ByVal entity As ProductModelProductDescriptionCulture)
        Me.SendPropertyChanging
        entity.ProductDescription = Nothing
    End Sub
End Class
