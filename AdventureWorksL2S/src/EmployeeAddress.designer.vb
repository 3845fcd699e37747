<Global.System.Data.Linq.Mapping.TableAttribute(Name:="HumanResources.EmployeeAddress"),  _
 Global.System.ComponentModel.Description("HumanResources.EmployeeAddress: Cross-reference table mapping employees to their address(es).")>  _
Public Class EmployeeAddress
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _EmployeeID As Integer
    
    Private _AddressID As Integer
    
    Private _Employee As Global.System.Data.Linq.EntityRef(Of Employee)
    
    Private _Address As Global.System.Data.Linq.EntityRef(Of Address)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._Employee = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Employee))
        Me._Address = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Address))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmployeeID", DbType:="int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property EmployeeID() As Integer
        Get
            Return Me._EmployeeID
        End Get
        Set
            If ((Me._EmployeeID = value)  _
                        = false) Then
                If Me._Employee.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._EmployeeID = value
                Me.SendPropertyChanged("EmployeeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AddressID", DbType:="int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property AddressID() As Integer
        Get
            Return Me._AddressID
        End Get
        Set
            If ((Me._AddressID = value)  _
                        = false) Then
                If Me._Address.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._AddressID = value
                Me.SendPropertyChanged("AddressID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Employee_EmployeeAddress", Storage:="_Employee", ThisKey:="EmployeeID", OtherKey:="Id", IsForeignKey:=true)>  _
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
                    previousValue.EmployeeAddresses.Remove(Me)
                End If
                Me._Employee.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.EmployeeAddresses.Add(Me)
                    Me._EmployeeID = value.Id
                Else
                    Me._EmployeeID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Employee")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Address_EmployeeAddress", Storage:="_Address", ThisKey:="AddressID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Address() As Address
        Get
            Return Me._Address.Entity
        End Get
        Set
            Dim previousValue As Address = Me._Address.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Address.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Address.Entity = Nothing
                    previousValue.EmployeeAddresses.Remove(Me)
                End If
                Me._Address.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.EmployeeAddresses.Add(Me)
                    Me._AddressID = value.Id
                Else
                    Me._AddressID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Address")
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
End Class
