<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.SalesOrderHeader"),  _
 Global.System.ComponentModel.Description("Sales.SalesOrderHeader: General sales order information.")>  _
Public Class SalesOrderHeader
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _SalesOrderID As Integer
    
    Private _OrderDate As Date
    
    Private _Status As Byte
    
    Private _CustomerID As Integer
    
    Private _ContactID As Integer
    
    Private _SalesPersonID As Global.System.Nullable(Of Integer)
    
    Private _BillToAddressID As Integer
    
    Private _ShipToAddressID As Integer
    
    Private _ShipMethodID As Integer
    
    Private _CreditCardID As Global.System.Nullable(Of Integer)
    
    Private _CurrencyRateID As Global.System.Nullable(Of Integer)
    
    Private _TotalDue As Decimal
    
    Private _SalesOrderDetails As Global.System.Data.Linq.EntitySet(Of SalesOrderDetail)
    
    Private _SalesOrderHeaderSalesReasons As Global.System.Data.Linq.EntitySet(Of SalesOrderHeaderSalesReason)
    
    Private _AddressByBillToAddressID As Global.System.Data.Linq.EntityRef(Of Address)
    
    Private _AddressByShipToAddressID As Global.System.Data.Linq.EntityRef(Of Address)
    
    Private _Contact As Global.System.Data.Linq.EntityRef(Of Contact)
    
    Private _Customer As Global.System.Data.Linq.EntityRef(Of Customer)
    
    Private _ShipMethod As Global.System.Data.Linq.EntityRef(Of ShipMethod)
    
    Private _CreditCard As Global.System.Data.Linq.EntityRef(Of CreditCard)
    
    Private _CurrencyRate As Global.System.Data.Linq.EntityRef(Of CurrencyRate)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._SalesOrderDetails = New Global.System.Data.Linq.EntitySet(Of SalesOrderDetail)(AddressOf Me.attach_SalesOrderDetails, AddressOf Me.detach_SalesOrderDetails)
        Me._SalesOrderHeaderSalesReasons = New Global.System.Data.Linq.EntitySet(Of SalesOrderHeaderSalesReason)(AddressOf Me.attach_SalesOrderHeaderSalesReasons, AddressOf Me.detach_SalesOrderHeaderSalesReasons)
        Me._AddressByBillToAddressID = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Address))
        Me._AddressByShipToAddressID = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Address))
        Me._Contact = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Contact))
        Me._Customer = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Customer))
        Me._ShipMethod = CType(Nothing,Global.System.Data.Linq.EntityRef(Of ShipMethod))
        Me._CreditCard = CType(Nothing,Global.System.Data.Linq.EntityRef(Of CreditCard))
        Me._CurrencyRate = CType(Nothing,Global.System.Data.Linq.EntityRef(Of CurrencyRate))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SalesOrderID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property SalesOrderID() As Integer
        Get
            Return Me._SalesOrderID
        End Get
        Set
            If ((Me._SalesOrderID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SalesOrderID = value
                Me.SendPropertyChanged("SalesOrderID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrderDate", DbType:="datetime NOT NULL")>  _
    Public Property OrderDate() As Date
        Get
            Return Me._OrderDate
        End Get
        Set
            If ((Me._OrderDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._OrderDate = value
                Me.SendPropertyChanged("OrderDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Status", DbType:="tinyint NOT NULL")>  _
    Public Property Status() As Byte
        Get
            Return Me._Status
        End Get
        Set
            If ((Me._Status = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Status = value
                Me.SendPropertyChanged("Status")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="int NOT NULL")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactID", DbType:="int NOT NULL")>  _
    Public Property ContactID() As Integer
        Get
            Return Me._ContactID
        End Get
        Set
            If ((Me._ContactID = value)  _
                        = false) Then
                If Me._Contact.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ContactID = value
                Me.SendPropertyChanged("ContactID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SalesPersonID", DbType:="int")>  _
    Public Property SalesPersonID() As Global.System.Nullable(Of Integer)
        Get
            Return Me._SalesPersonID
        End Get
        Set
            If (Me._SalesPersonID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._SalesPersonID = value
                Me.SendPropertyChanged("SalesPersonID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BillToAddressID", DbType:="int NOT NULL")>  _
    Public Property BillToAddressID() As Integer
        Get
            Return Me._BillToAddressID
        End Get
        Set
            If ((Me._BillToAddressID = value)  _
                        = false) Then
                If Me._AddressByBillToAddressID.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._BillToAddressID = value
                Me.SendPropertyChanged("BillToAddressID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipToAddressID", DbType:="int NOT NULL")>  _
    Public Property ShipToAddressID() As Integer
        Get
            Return Me._ShipToAddressID
        End Get
        Set
            If ((Me._ShipToAddressID = value)  _
                        = false) Then
                If Me._AddressByShipToAddressID.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ShipToAddressID = value
                Me.SendPropertyChanged("ShipToAddressID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipMethodID", DbType:="int NOT NULL")>  _
    Public Property ShipMethodID() As Integer
        Get
            Return Me._ShipMethodID
        End Get
        Set
            If ((Me._ShipMethodID = value)  _
                        = false) Then
                If Me._ShipMethod.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ShipMethodID = value
                Me.SendPropertyChanged("ShipMethodID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreditCardID", DbType:="int")>  _
    Public Property CreditCardID() As Global.System.Nullable(Of Integer)
        Get
            Return Me._CreditCardID
        End Get
        Set
            If (Me._CreditCardID.Equals(value) = false) Then
                If Me._CreditCard.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._CreditCardID = value
                Me.SendPropertyChanged("CreditCardID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CurrencyRateID", DbType:="int")>  _
    Public Property CurrencyRateID() As Global.System.Nullable(Of Integer)
        Get
            Return Me._CurrencyRateID
        End Get
        Set
            If (Me._CurrencyRateID.Equals(value) = false) Then
                If Me._CurrencyRate.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._CurrencyRateID = value
                Me.SendPropertyChanged("CurrencyRateID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TotalDue", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="money NOT NULL", IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TotalDue() As Decimal
        Get
            Return Me._TotalDue
        End Get
        Set
            If ((Me._TotalDue = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TotalDue = value
                Me.SendPropertyChanged("TotalDue")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesOrderHeader_SalesOrderDetail", Storage:="_SalesOrderDetails", ThisKey:="SalesOrderID", OtherKey:="SalesOrderID")>  _
    Public Property SalesOrderDetails() As Global.System.Data.Linq.EntitySet(Of SalesOrderDetail)
        Get
            Return Me._SalesOrderDetails
        End Get
        Set
            Me._SalesOrderDetails.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesOrderHeader_SalesOrderHeaderSalesReason", Storage:="_SalesOrderHeaderSalesReasons", ThisKey:="SalesOrderID", OtherKey:="SalesOrderID")>  _
    Public Property SalesOrderHeaderSalesReasons() As Global.System.Data.Linq.EntitySet(Of SalesOrderHeaderSalesReason)
        Get
            Return Me._SalesOrderHeaderSalesReasons
        End Get
        Set
            Me._SalesOrderHeaderSalesReasons.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Address_SalesOrderHeader", Storage:="_AddressByBillToAddressID", ThisKey:="BillToAddressID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property AddressByBillToAddressID() As Address
        Get
            Return Me._AddressByBillToAddressID.Entity
        End Get
        Set
            Dim previousValue As Address = Me._AddressByBillToAddressID.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._AddressByBillToAddressID.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._AddressByBillToAddressID.Entity = Nothing
                    previousValue.SalesOrderHeadersByBillToAddressID.Remove(Me)
                End If
                Me._AddressByBillToAddressID.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.SalesOrderHeadersByBillToAddressID.Add(Me)
                    Me._BillToAddressID = value.Id
                Else
                    Me._BillToAddressID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("AddressByBillToAddressID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Address_SalesOrderHeader1", Storage:="_AddressByShipToAddressID", ThisKey:="ShipToAddressID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property AddressByShipToAddressID() As Address
        Get
            Return Me._AddressByShipToAddressID.Entity
        End Get
        Set
            Dim previousValue As Address = Me._AddressByShipToAddressID.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._AddressByShipToAddressID.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._AddressByShipToAddressID.Entity = Nothing
                    previousValue.SalesOrderHeadersByShipToAddressID.Remove(Me)
                End If
                Me._AddressByShipToAddressID.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.SalesOrderHeadersByShipToAddressID.Add(Me)
                    Me._ShipToAddressID = value.Id
                Else
                    Me._ShipToAddressID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("AddressByShipToAddressID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_SalesOrderHeader", Storage:="_Contact", ThisKey:="ContactID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Contact() As Contact
        Get
            Return Me._Contact.Entity
        End Get
        Set
            Dim previousValue As Contact = Me._Contact.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Contact.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Contact.Entity = Nothing
                    previousValue.SalesOrderHeaders.Remove(Me)
                End If
                Me._Contact.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.SalesOrderHeaders.Add(Me)
                    Me._ContactID = value.Id
                Else
                    Me._ContactID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Contact")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Customer_SalesOrderHeader", Storage:="_Customer", ThisKey:="CustomerID", OtherKey:="Id", IsForeignKey:=true)>  _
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
                    previousValue.SalesOrderHeaders.Remove(Me)
                End If
                Me._Customer.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.SalesOrderHeaders.Add(Me)
                    Me._CustomerID = value.Id
                Else
                    Me._CustomerID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Customer")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ShipMethod_SalesOrderHeader", Storage:="_ShipMethod", ThisKey:="ShipMethodID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property ShipMethod() As ShipMethod
        Get
            Return Me._ShipMethod.Entity
        End Get
        Set
            Dim previousValue As ShipMethod = Me._ShipMethod.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._ShipMethod.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._ShipMethod.Entity = Nothing
                    previousValue.SalesOrderHeaders.Remove(Me)
                End If
                Me._ShipMethod.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.SalesOrderHeaders.Add(Me)
                    Me._ShipMethodID = value.Id
                Else
                    Me._ShipMethodID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("ShipMethod")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CreditCard_SalesOrderHeader", Storage:="_CreditCard", ThisKey:="CreditCardID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property CreditCard() As CreditCard
        Get
            Return Me._CreditCard.Entity
        End Get
        Set
            Dim previousValue As CreditCard = Me._CreditCard.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._CreditCard.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._CreditCard.Entity = Nothing
                    previousValue.SalesOrderHeaders.Remove(Me)
                End If
                Me._CreditCard.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.SalesOrderHeaders.Add(Me)
                    Me._CreditCardID = value.Id
                Else
                    Me._CreditCardID = CType(Nothing,Global.System.Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("CreditCard")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CurrencyRate_SalesOrderHeader", Storage:="_CurrencyRate", ThisKey:="CurrencyRateID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property CurrencyRate() As CurrencyRate
        Get
            Return Me._CurrencyRate.Entity
        End Get
        Set
            Dim previousValue As CurrencyRate = Me._CurrencyRate.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._CurrencyRate.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._CurrencyRate.Entity = Nothing
                    previousValue.SalesOrderHeaders.Remove(Me)
                End If
                Me._CurrencyRate.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.SalesOrderHeaders.Add(Me)
                    Me._CurrencyRateID = value.Id
                Else
                    Me._CurrencyRateID = CType(Nothing,Global.System.Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("CurrencyRate")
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
    
    Private Sub attach_SalesOrderDetails(ByVal entity As SalesOrderDetail)
        Me.SendPropertyChanging
        entity.SalesOrderHeader = Me
    End Sub
    
    Private Sub detach_SalesOrderDetails(ByVal entity As SalesOrderDetail)
        Me.SendPropertyChanging
        entity.SalesOrderHeader = Nothing
    End Sub
    
    Private Sub attach_SalesOrderHeaderSalesReasons(ByVal entity As SalesOrderHeaderSalesReason)
        Me.SendPropertyChanging
        entity.SalesOrderHeader = Me
    End Sub
    
    Private Sub detach_SalesOrderHeaderSalesReasons(ByVal entity As SalesOrderHeaderSalesReason)
        Me.SendPropertyChanging
        entity.SalesOrderHeader = Nothing
    End Sub
End Class
