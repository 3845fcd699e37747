<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.SalesTerritory"),  _
 Global.System.ComponentModel.Description("Sales.SalesTerritory: Sales territory lookup table.")>  _
Public Class SalesTerritory
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _TerritoryID As Integer
    
    Private _StateProvinces As Global.System.Data.Linq.EntitySet(Of StateProvince)
    
    Private _Customers As Global.System.Data.Linq.EntitySet(Of Customer)
    
    Private _SalesTerritoryHistories As Global.System.Data.Linq.EntitySet(Of SalesTerritoryHistory)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._StateProvinces = New Global.System.Data.Linq.EntitySet(Of StateProvince)(AddressOf Me.attach_StateProvinces, AddressOf Me.detach_StateProvinces)
        Me._Customers = New Global.System.Data.Linq.EntitySet(Of Customer)(AddressOf Me.attach_Customers, AddressOf Me.detach_Customers)
        Me._SalesTerritoryHistories = New Global.System.Data.Linq.EntitySet(Of SalesTerritoryHistory)(AddressOf Me.attach_SalesTerritoryHistories, AddressOf Me.detach_SalesTerritoryHistories)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TerritoryID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property TerritoryID() As Integer
        Get
            Return Me._TerritoryID
        End Get
        Set
            If ((Me._TerritoryID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TerritoryID = value
                Me.SendPropertyChanged("TerritoryID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesTerritory_StateProvince", Storage:="_StateProvinces", ThisKey:="TerritoryID", OtherKey:="TerritoryID")>  _
    Public Property StateProvinces() As Global.System.Data.Linq.EntitySet(Of StateProvince)
        Get
            Return Me._StateProvinces
        End Get
        Set
            Me._StateProvinces.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesTerritory_Customer", Storage:="_Customers", ThisKey:="TerritoryID", OtherKey:="TerritoryID")>  _
    Public Property Customers() As Global.System.Data.Linq.EntitySet(Of Customer)
        Get
            Return Me._Customers
        End Get
        Set
            Me._Customers.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesTerritory_SalesTerritoryHistory", Storage:="_SalesTerritoryHistories", ThisKey:="TerritoryID", OtherKey:="TerritoryID")>  _
    Public Property SalesTerritoryHistories() As Global.System.Data.Linq.EntitySet(Of SalesTerritoryHistory)
        Get
            Return Me._SalesTerritoryHistories
        End Get
        Set
            Me._SalesTerritoryHistories.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ( Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ( Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_StateProvinces(ByVal entity As StateProvince)
        Me.SendPropertyChanging
        entity.SalesTerritory = Me
    End Sub
    
    Private Sub detach_StateProvinces(ByVal entity As StateProvince)
        Me.SendPropertyChanging
        entity.SalesTerritory = Nothing
    End Sub
    
    Private Sub attach_Customers(ByVal entity As Customer)
        Me.SendPropertyChanging
        entity.SalesTerritory = Me
    End Sub
    
    Private Sub detach_Customers(ByVal entity As Customer)
        Me.SendPropertyChanging
        entity.SalesTerritory = Nothing
    End Sub
    
    Private Sub attach_SalesTerritoryHistories(ByVal entity As SalesTerritoryHistory)
        Me.SendPropertyChanging
        entity.SalesTerritory = Me
    End Sub
    
    Private Sub detach_SalesTerritoryHistories(ByVal entity As SalesTerritoryHistory)
        Me.SendPropertyChanging
        entity.SalesTerritory = Nothing
    End Sub
End Class
