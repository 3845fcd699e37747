<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Person.Address"),  _
 Global.System.ComponentModel.Description("Person.Address: Street address information for customers, employees, and vendors." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Address_AddressID (AddressID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Address_rowguid (rowguid); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_Address_AddressLine1_AddressLine2" & _ 
    "_City_StateProvinceID_PostalCode (AddressLine1, AddressLine2, City, StateProvince" & _ 
    "ID, PostalCode); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_Address_StateProvinceID (StateProvinceID)")>  _
Public Class Address
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _Id As Integer
    
    Private _Line1 As String
    
    Private _Line2 As String
    
    Private _City As String
    
    Private _StateProvinceID As Integer
    
    Private _PostalCode As String
    
    Private _Rowguid As Global.System.Guid
    
    Private _ModifiedDate As Date
    
    Private _VendorAddresses As Global.System.Data.Linq.EntitySet(Of VendorAddress)
    
    Private _SalesOrderHeadersByBillToAddressID As Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)
    
    Private _SalesOrderHeadersByShipToAddressID As Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)
    
    Private _CustomerAddresses As Global.System.Data.Linq.EntitySet(Of CustomerAddress)
    
    Private _EmployeeAddresses As Global.System.Data.Linq.EntitySet(Of EmployeeAddress)
    
    Private _StateProvince As Global.System.Data.Linq.EntityRef(Of StateProvince)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._VendorAddresses = New Global.System.Data.Linq.EntitySet(Of VendorAddress)(AddressOf Me.attach_VendorAddresses, AddressOf Me.detach_VendorAddresses)
        Me._SalesOrderHeadersByBillToAddressID = New Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)(AddressOf Me.attach_SalesOrderHeadersByBillToAddressID, AddressOf Me.detach_SalesOrderHeadersByBillToAddressID)
        Me._SalesOrderHeadersByShipToAddressID = New Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)(AddressOf Me.attach_SalesOrderHeadersByShipToAddressID, AddressOf Me.detach_SalesOrderHeadersByShipToAddressID)
        Me._CustomerAddresses = New Global.System.Data.Linq.EntitySet(Of CustomerAddress)(AddressOf Me.attach_CustomerAddresses, AddressOf Me.detach_CustomerAddresses)
        Me._EmployeeAddresses = New Global.System.Data.Linq.EntitySet(Of EmployeeAddress)(AddressOf Me.attach_EmployeeAddresses, AddressOf Me.detach_EmployeeAddresses)
        Me._StateProvince = CType(Nothing,Global.System.Data.Linq.EntityRef(Of StateProvince))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="AddressID", Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
     Global.System.ComponentModel.Description("Person.Address.AddressID: Primary key for Address records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_Address_AddressID (AddressID)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="AddressLine1", Storage:="_Line1", DbType:="nvarchar(60) NOT NULL", CanBeNull:=false),  _
     Global.System.ComponentModel.Description("Person.Address.AddressLine1: First street address line."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_Address_AddressLine1_Address"& _ 
        "Line2_City_StateProvinceID_PostalCode (AddressLine1, AddressLine2, City, StatePr"& _ 
        "ovinceID, PostalCode)")>  _
    Public Property Line1() As String
        Get
            Return Me._Line1
        End Get
        Set
            If (String.Equals(Me._Line1, value) = false) Then
                Me.SendPropertyChanging
                Me._Line1 = value
                Me.SendPropertyChanged("Line1")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="AddressLine2", Storage:="_Line2", DbType:="nvarchar(60)"),  _
     Global.System.ComponentModel.Description("Person.Address.AddressLine2: Second street address line."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_Address_AddressL"& _ 
        "ine1_AddressLine2_City_StateProvinceID_PostalCode (AddressLine1, AddressLine2, C"& _ 
        "ity, StateProvinceID, PostalCode)")>  _
    Public Property Line2() As String
        Get
            Return Me._Line2
        End Get
        Set
            If (String.Equals(Me._Line2, value) = false) Then
                Me.SendPropertyChanging
                Me._Line2 = value
                Me.SendPropertyChanged("Line2")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_City", DbType:="nvarchar(30) NOT NULL", CanBeNull:=false),  _
     Global.System.ComponentModel.Description("Person.Address.City: Name of the city."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_Address_AddressLine1_AddressLine2"& _ 
        "_City_StateProvinceID_PostalCode (AddressLine1, AddressLine2, City, StateProvince"& _ 
        "ID, PostalCode)")>  _
    Public Property City() As String
        Get
            Return Me._City
        End Get
        Set
            If (String.Equals(Me._City, value) = false) Then
                Me.SendPropertyChanging
                Me._City = value
                Me.SendPropertyChanged("City")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StateProvinceID", DbType:="int NOT NULL"),  _
     Global.System.ComponentModel.Description("Person.Address.StateProvinceID: Unique identification number for the state or provinc"& _ 
        "e. Foreign key to StateProvince table."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_Address_AddressLine1_AddressLine2_City_Sta"& _ 
        "teProvinceID_PostalCode (AddressLine1, AddressLine2, City, StateProvinceID, Post"& _ 
        "alCode); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_Address_StateProvinceID (StateProvinceID)")>  _
    Public Property StateProvinceID() As Integer
        Get
            Return Me._StateProvinceID
        End Get
        Set
            If ((Me._StateProvinceID = value)  _
                        = false) Then
                If Me._StateProvince.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._StateProvinceID = value
                Me.SendPropertyChanged("StateProvinceID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PostalCode", DbType:="nvarchar(15) NOT NULL", CanBeNull:=false),  _
     Global.System.ComponentModel.Description("Person.Address.PostalCode: Postal code for the street address."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_Address_AddressLine1"& _ 
        "_AddressLine2_City_StateProvinceID_PostalCode (AddressLine1, AddressLine2, City"& _ 
        ", StateProvinceID, PostalCode)")>  _
    Public Property PostalCode() As String
        Get
            Return Me._PostalCode
        End Get
        Set
            If (String.Equals(Me._PostalCode, value) = false) Then
                Me.SendPropertyChanging
                Me._PostalCode = value
                Me.SendPropertyChanged("PostalCode")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.Description("Person.Address.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to sup"& _ 
        "port a merge replication sample."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_Address_rowguid (rowguid)")>  _
    Public Property Rowguid() As Global.System.Guid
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.Description("Person.Address.ModifiedDate: Date and time the record was last updated.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Address_VendorAddress", Storage:="_VendorAddresses", ThisKey:="Id", OtherKey:="AddressID")>  _
    Public Property VendorAddresses() As Global.System.Data.Linq.EntitySet(Of VendorAddress)
        Get
            Return Me._VendorAddresses
        End Get
        Set
            Me._VendorAddresses.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Address_SalesOrderHeader", Storage:="_SalesOrderHeadersByBillToAddressID", ThisKey:="Id", OtherKey:="BillToAddressID")>  _
    Public Property SalesOrderHeadersByBillToAddressID() As Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)
        Get
            Return Me._SalesOrderHeadersByBillToAddressID
        End Get
        Set
            Me._SalesOrderHeadersByBillToAddressID.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Address_SalesOrderHeader1", Storage:="_SalesOrderHeadersByShipToAddressID", ThisKey:="Id", OtherKey:="ShipToAddressID")>  _
    Public Property SalesOrderHeadersByShipToAddressID() As Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)
        Get
            Return Me._SalesOrderHeadersByShipToAddressID
        End Get
        Set
            Me._SalesOrderHeadersByShipToAddressID.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Address_CustomerAddress", Storage:="_CustomerAddresses", ThisKey:="Id", OtherKey:="AddressID")>  _
    Public Property CustomerAddresses() As Global.System.Data.Linq.EntitySet(Of CustomerAddress)
        Get
            Return Me._CustomerAddresses
        End Get
        Set
            Me._CustomerAddresses.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Address_EmployeeAddress", Storage:="_EmployeeAddresses", ThisKey:="Id", OtherKey:="AddressID")>  _
    Public Property EmployeeAddresses() As Global.System.Data.Linq.EntitySet(Of EmployeeAddress)
        Get
            Return Me._EmployeeAddresses
        End Get
        Set
            Me._EmployeeAddresses.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="StateProvince_Address", Storage:="_StateProvince", ThisKey:="StateProvinceID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property StateProvince() As StateProvince
        Get
            Return Me._StateProvince.Entity
        End Get
        Set
            Dim previousValue As StateProvince = Me._StateProvince.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._StateProvince.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._StateProvince.Entity = Nothing
                    previousValue.Addresses.Remove(Me)
                End If
                Me._StateProvince.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.Addresses.Add(Me)
                    Me._StateProvinceID = value.Id
                Else
                    Me._StateProvinceID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("StateProvince")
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
    
    Private Sub attach_VendorAddresses(ByVal entity As VendorAddress)
        Me.SendPropertyChanging
        entity.Address = Me
    End Sub
    
    Private Sub detach_VendorAddresses(ByVal entity As VendorAddress)
        Me.SendPropertyChanging
        entity.Address = Nothing
    End Sub
    
    Private Sub attach_SalesOrderHeadersByBillToAddressID(ByVal entity As SalesOrderHeader)
        Me.SendPropertyChanging
        entity.AddressByBillToAddressID = Me
    End Sub
    
    Private Sub detach_SalesOrderHeadersByBillToAddressID(ByVal entity As SalesOrderHeader)
        Me.SendPropertyChanging
        entity.AddressByBillToAddressID = Nothing
    End Sub
    
    Private Sub attach_SalesOrderHeadersByShipToAddressID(ByVal entity As SalesOrderHeader)
        Me.SendPropertyChanging
        entity.AddressByShipToAddressID = Me
    End Sub
    
    Private Sub detach_SalesOrderHeadersByShipToAddressID(ByVal entity As SalesOrderHeader)
        Me.SendPropertyChanging
        entity.AddressByShipToAddressID = Nothing
    End Sub
    
    Private Sub attach_CustomerAddresses(ByVal entity As CustomerAddress)
        Me.SendPropertyChanging
        entity.Address = Me
    End Sub
    
    Private Sub detach_CustomerAddresses(ByVal entity As CustomerAddress)
        Me.SendPropertyChanging
        entity.Address = Nothing
    End Sub
    
    Private Sub attach_EmployeeAddresses(ByVal entity As EmployeeAddress)
        Me.SendPropertyChanging
        entity.Address = Me
    End Sub
    
    Private Sub detach_EmployeeAddresses(ByVal entity As EmployeeAddress)
        Me.SendPropertyChanging
        entity.Address = Nothing
    End Sub
End Class
