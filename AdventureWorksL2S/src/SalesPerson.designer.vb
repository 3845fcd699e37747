<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.SalesPerson"),  _
 Global.System.ComponentModel.Description("Sales.SalesPerson: Sales representative current information.")>  _
Public Class SalesPerson
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _Id As Integer
    
    Private _SalesOrderHeaders As Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)
    
    Private _SalesPersonQuotaHistories As Global.System.Data.Linq.EntitySet(Of SalesPersonQuotaHistory)
    
    Private _SalesTerritoryHistories As Global.System.Data.Linq.EntitySet(Of SalesTerritoryHistory)
    
    Private _Employee As Global.System.Data.Linq.EntityRef(Of Employee)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._SalesOrderHeaders = New Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)
        Me._SalesPersonQuotaHistories = New Global.System.Data.Linq.EntitySet(Of SalesPersonQuotaHistory)(AddressOf Me.attach_SalesPersonQuotaHistories, AddressOf Me.detach_SalesPersonQuotaHistories)
        Me._SalesTerritoryHistories = New Global.System.Data.Linq.EntitySet(Of SalesTerritoryHistory)(AddressOf Me.attach_SalesTerritoryHistories, AddressOf Me.detach_SalesTerritoryHistories)
        Me._Employee = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Employee))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="SalesPersonID", Storage:="_Id", DbType:="int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set
            If ((Me._Id = value)  _
                        = false) Then
                If Me._Employee.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesPerson_SalesOrderHeader", Storage:="_SalesOrderHeaders", ThisKey:="Id", OtherKey:="SalesPersonID")>  _
    Public Property SalesOrderHeaders() As Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)
        Get
            Return Me._SalesOrderHeaders
        End Get
        Set
            Me._SalesOrderHeaders.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesPerson_SalesPersonQuotaHistory", Storage:="_SalesPersonQuotaHistories", ThisKey:="Id", OtherKey:="SalesPersonID")>  _
    Public Property SalesPersonQuotaHistories() As Global.System.Data.Linq.EntitySet(Of SalesPersonQuotaHistory)
        Get
            Return Me._SalesPersonQuotaHistories
        End Get
        Set
            Me._SalesPersonQuotaHistories.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesPerson_SalesTerritoryHistory", Storage:="_SalesTerritoryHistories", ThisKey:="Id", OtherKey:="SalesPersonID")>  _
    Public Property SalesTerritoryHistories() As Global.System.Data.Linq.EntitySet(Of SalesTerritoryHistory)
        Get
            Return Me._SalesTerritoryHistories
        End Get
        Set
            Me._SalesTerritoryHistories.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Employee_SalesPerson", Storage:="_Employee", ThisKey:="Id", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Employee() As Employee
        Get
            Return Me._Employee.Entity
        End Get
        Set
            Dim previousValue As Employee = Me._Employee.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Employee.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Employee.Entity = Nothing
                    previousValue.SalesPerson = Nothing
                End If
                Me._Employee.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.SalesPerson = Me
                    Me._Id = value.Id
                Else
                    Me._Id = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Employee")
            End If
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
    
    Private Sub attach_SalesPersonQuotaHistories(ByVal entity As SalesPersonQuotaHistory)
        Me.SendPropertyChanging
        entity.SalesPerson = Me
    End Sub
    
    Private Sub detach_SalesPersonQuotaHistories(ByVal entity As SalesPersonQuotaHistory)
        Me.SendPropertyChanging
        entity.SalesPerson = Nothing
    End Sub
    
    Private Sub attach_SalesTerritoryHistories(ByVal entity As SalesTerritoryHistory)
        Me.SendPropertyChanging
        entity.SalesPerson = Me
    End Sub
    
    Private Sub detach_SalesTerritoryHistories(ByVal entity As SalesTerritoryHistory)
        Me.SendPropertyChanging
        entity.SalesPerson = Nothing
    End Sub
End Class
