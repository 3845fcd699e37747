' Maps one row of the Sales.CustomerAddress link table, whose primary key is the pair CustomerID
' and AddressID, and holds three foreign-key references that LINQ to SQL keeps in EntityRef
' fields. Each scalar setter compares first; only on a real difference does it raise
' PropertyChanging, write the field and raise PropertyChanged, so a data context or binding sees
' only actual changes. The ID properties and the reference properties share the same backing
' fields. Setting Address, AddressType or Customer rewrites the matching ID, while setting an ID
' directly is refused once its reference holds a value. The reference setters also keep the other
' side's CustomerAddresses collection in step.
Option Strict On
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.CustomerAddress"),
 Global.System.ComponentModel.Description("Sales.CustomerAddress: Cross-reference table mapping customers to their address(es)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_CustomerAddress_CustomerID_AddressID (CustomerID, AddressID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_CustomerAddress_rowguid (rowguid)")> _
Public Class CustomerAddress
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' One shared args instance with an empty property name is reused by every PropertyChanging
    ''' notification, so handlers learn that the object is about to change but not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    Private _CustomerID As Integer
    Private _AddressID As Integer
    Private _AddressTypeID As Integer
    Private _Rowguid As Guid
    Private _ModifiedDate As Date
    ''' <summary>
    ''' Each EntityRef holds at most one related entity, and its HasLoadedOrAssignedValue flag
    ''' decides whether the matching ID may still be set directly.
    ''' </summary>
    Private _Address As EntityRef(Of Address)
    Private _AddressType As EntityRef(Of AddressType)
    Private _Customer As EntityRef(Of Customer)
    ''' <summary>
    ''' The references start empty and unassigned, so on a new object the three ID properties can be
    ''' set freely until a related entity is loaded or attached.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._Address = New EntityRef(Of Address)()
        Me._AddressType = New EntityRef(Of AddressType)()
        Me._Customer = New EntityRef(Of Customer)()
    End Sub
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="int NOT NULL", IsPrimaryKey:=true),
     Global.System.ComponentModel.Description("Sales.CustomerAddress.CustomerID: Primary key. Foreign key to Customer.CustomerID." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_CustomerAddress_CustomerID_AddressID (CustomerID, AddressID)")> _
    Public Property CustomerID() As Integer
        Get
            Return Me._CustomerID
        End Get
        Set(ByVal value As Integer)
            ' Setting the same ID again returns here without checking the reference, so only a
            ' real change can throw.
            If ((Me._CustomerID = value) <> True) Then
                ' Once Customer is loaded or assigned, the key must change through the Customer
                ' property; a direct write here would leave CustomerID and the referenced customer
                ' disagreeing.
                If Me._Customer.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._CustomerID = value
                Me.SendPropertyChanged("CustomerID")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AddressID", DbType:="int NOT NULL", IsPrimaryKey:=true),
     Global.System.ComponentModel.Description("Sales.CustomerAddress.AddressID: Primary key. Foreign key to Address.AddressID." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_CustomerAddress_CustomerID_AddressID (CustomerID, AddressID)")> _
    Public Property AddressID() As Integer
        Get
            Return Me._AddressID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AddressID = value) <> True) Then
                ' Same guard as CustomerID: after Address is loaded or assigned, AddressID can
                ' only change by assigning a different Address.
                If Me._Address.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._AddressID = value
                Me.SendPropertyChanged("AddressID")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AddressTypeID", DbType:="int NOT NULL"),
     Global.System.ComponentModel.Description("Sales.CustomerAddress.AddressTypeID: Address type. Foreign key to AddressType.AddressTypeID.")> _
    Public Property AddressTypeID() As Integer
        Get
            Return Me._AddressTypeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AddressTypeID = value) <> True) Then
                If Me._AddressType.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._AddressTypeID = value
                Me.SendPropertyChanged("AddressTypeID")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Generated by the database and, with AutoSync.Always, read back after every insert and
    ''' update, so a value set here is replaced by the stored one. It is not part of the key and has
    ''' no reference guard.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),
     Global.System.ComponentModel.Description("Sales.CustomerAddress.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to support a " &
                                                  "merge replication sample." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_CustomerAddress_rowguid (rowguid)")> _
    Public Property Rowguid() As Guid
        Get
            Return Me._Rowguid
        End Get
        Set(ByVal value As Guid)
            If ((Me._Rowguid = value) <> True) Then
                Me.SendPropertyChanging
                Me._Rowguid = value
                Me.SendPropertyChanged("Rowguid")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Also database-generated and refreshed after each insert and update, so local writes only
    ''' last until the next save.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),
     Global.System.ComponentModel.Description("Sales.CustomerAddress.ModifiedDate: Date and time the record was last updated.")> _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal value As Date)
            If ((Me._ModifiedDate = value) <> True) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Address_CustomerAddress", Storage:="_Address", ThisKey:="AddressID", OtherKey:="Id", IsForeignKey:=true)> _
    Public Property Address() As Address
        Get
            Return Me._Address.Entity
        End Get
        Set(ByVal value As Address)
            ' The old entity is captured before the field is cleared, so it can still be removed
            ' from its collection below.
            Dim previousValue As Address = Me._Address.Entity
            ' The update runs when the entity differs, or when the reference has never been loaded
            ' or assigned. As a result, a first assignment always takes effect and sets the key,
            ' even if Equals finds no difference.
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._Address.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    ' Clearing the field before Remove means that, during the Remove call, this
                    ' row no longer points at the old address.
                    Me._Address.Entity = Nothing
                    previousValue.CustomerAddresses.Remove(Me)
                End If
                Me._Address.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    ' Adding to the new address's collection and copying its Id keep both sides
                    ' and the key column in step. For example, assigning an address whose Id is 42
                    ' leaves AddressID equal to 42.
                    value.CustomerAddresses.Add(Me)
                    Me._AddressID = value.Id
                Else
                    ' Assigning Nothing resets the key to 0, the default Integer, rather than
                    ' leaving the old address's Id behind.
                    Me._AddressID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Address")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AddressType_CustomerAddress", Storage:="_AddressType", ThisKey:="AddressTypeID", OtherKey:="Id", IsForeignKey:=true)> _
    Public Property AddressType() As AddressType
        Get
            Return Me._AddressType.Entity
        End Get
        Set(ByVal value As AddressType)
            ' Same sequence as Address: detach from the old type's collection, attach to the new
            ' type's collection, then copy its Id into AddressTypeID, or 0 for Nothing.
            Dim previousValue As AddressType = Me._AddressType.Entity
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._AddressType.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._AddressType.Entity = Nothing
                    previousValue.CustomerAddresses.Remove(Me)
                End If
                Me._AddressType.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.CustomerAddresses.Add(Me)
                    Me._AddressTypeID = value.Id
                Else
                    Me._AddressTypeID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("AddressType")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Customer_CustomerAddress", Storage:="_Customer", ThisKey:="CustomerID", OtherKey:="Id", IsForeignKey:=true)> _
    Public Property Customer() As Customer
        Get
            Return Me._Customer.Entity
        End Get
        Set(ByVal value As Customer)
            ' Replacing customer 7 with customer 12 removes this row from customer 7's
            ' CustomerAddresses, adds it to customer 12's, and sets CustomerID to 12. Because
            ' CustomerID is half of the primary key, this changes the row's identity.
            Dim previousValue As Customer = Me._Customer.Entity
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._Customer.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._Customer.Entity = Nothing
                    previousValue.CustomerAddresses.Remove(Me)
                End If
                Me._Customer.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.CustomerAddresses.Add(Me)
                    Me._CustomerID = value.Id
                Else
                    Me._CustomerID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Customer")
            End If
        End Set
    End Property
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Called before each field write, so a listener such as a change tracker can record the
    ''' object's state before the new value lands; derived classes may override it to add behaviour.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the changing notification, this allocates fresh args on each call so that listeners
    ''' receive the name of the property that changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
