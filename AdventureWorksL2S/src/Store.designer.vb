<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.Store"),  _
 Global.System.ComponentModel.Description("Sales.Store: Customers (resellers) of Adventure Works products.")>  _
Public Class Store
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _CustomerID As Integer
    
    Private _StoreContacts As Global.System.Data.Linq.EntitySet(Of StoreContact)
    
    Private _Customer As Global.System.Data.Linq.EntityRef(Of Customer)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._StoreContacts = New Global.System.Data.Linq.EntitySet(Of StoreContact)(AddressOf Me.attach_StoreContacts, AddressOf Me.detach_StoreContacts)
        Me._Customer = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Customer))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property CustomerID() As Integer
        Get
            Return Me._CustomerID
        End Get
        Set
            If ((Me._CustomerID = value)  _
                        = false) Then
                If Me._Customer.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._CustomerID = value
                Me.SendPropertyChanged("CustomerID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Store_StoreContact", Storage:="_StoreContacts", ThisKey:="CustomerID", OtherKey:="CustomerID")>  _
    Public Property StoreContacts() As Global.System.Data.Linq.EntitySet(Of StoreContact)
        Get
            Return Me._StoreContacts
        End Get
        Set
            Me._StoreContacts.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Customer_Store", Storage:="_Customer", ThisKey:="CustomerID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Customer() As Customer
        Get
            Return Me._Customer.Entity
        End Get
        Set
            Dim previousValue As Customer = Me._Customer.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Customer.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Customer.Entity = Nothing
                    previousValue.Store = Nothing
                End If
                Me._Customer.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.Store = Me
                    Me._CustomerID = value.Id
                Else
                    Me._CustomerID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Customer")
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
    
    Private Sub attach_StoreContacts(ByVal entity As StoreContact)
        Me.SendPropertyChanging
        entity.Store = Me
    End Sub
    
    Private Sub detach_StoreContacts(ByVal entity As StoreContact)
        Me.SendPropertyChanging
        entity.Store = Nothing
    End Sub
End Class
