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
