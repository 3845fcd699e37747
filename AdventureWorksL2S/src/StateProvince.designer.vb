Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Person.StateProvince")>  _
<Global.System.ComponentModel.Description("Person.StateProvince: State and province lookup table."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_StateProvince_S"& _ 
    "tateProvinceID (StateProvinceID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_StateProvince_Name (Name); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_StateProvince_rowguid (rowguid); "& _ 
    ""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_StateProvince_StateProvinceCode_CountryRegionCode (StateProvinceCode, CountryRegionCode)")>  _
Public Class StateProvince
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _Id As Integer
    
    Private _Code As String
    
    Private _CountryRegionCode As String
    
    Private _IsOnlyStateProvinceFlag As Boolean
    
    Private _Name As String
    
    Private _TerritoryID As Integer
    
    Private _Rowguid As System.Guid
    
    Private _ModifiedDate As Date
    
    Private _Addresses As EntitySet(Of Address)
    
    Private _SalesTaxRates As EntitySet(Of SalesTaxRate)
    
    Private _CountryRegion As EntityRef(Of CountryRegion)
    
    Private _SalesTerritory As EntityRef(Of SalesTerritory)
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
        Me._Addresses = New EntitySet(Of Address)(AddressOf Me.attach_Addresses, AddressOf Me.detach_Addresses)
        Me._SalesTaxRates = New EntitySet(Of SalesTaxRate)(AddressOf Me.attach_SalesTaxRates, AddressOf Me.detach_SalesTaxRates)
        Me._CountryRegion = CType(Nothing,EntityRef(Of CountryRegion))
        Me._SalesTerritory = CType(Nothing,EntityRef(Of SalesTerritory))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="StateProvinceID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    <Global.System.ComponentModel.Description("Person.StateProvince.StateProvinceID: Primary key for StateProvince records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_StateProvince_S"& _ 
        "tateProvinceID (StateProvinceID)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="StateProvinceCode", Storage:="_Code", DbType:="nchar(3) NOT NULL", CanBeNull:=false)>  _
    <Global.System.ComponentModel.Description("Person.StateProvince.StateProvinceCode: ISO standard state or province code."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_StateProvince_StateProvinceCode_"& _ 
        "CountryRegionCode (StateProvinceCode, CountryRegionCode)")>  _
    Public Property Code() As String
        Get
            Return Me._Code
        End Get
        Set
            If (String.Equals(Me._Code, value) = false) Then
                Me.SendPropertyChanging
                Me._Code = value
                Me.SendPropertyChanged("Code")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CountryRegionCode", DbType:="nvarchar(3) NOT NULL", CanBeNull:=false)>  _
    <Global.System.ComponentModel.Description("Person.StateProvince.CountryRegionCode: ISO standard country or region code. Foreign key "& _ 
        "to CountryRegion.CountryRegionCode. "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_StateProvince_StateProvinceCode_CountryRegionCode (StateProvinceCode"& _ 
        ", CountryRegionCode)")>  _
    Public Property CountryRegionCode() As String
        Get
            Return Me._CountryRegionCode
        End Get
        Set
            If (String.Equals(Me._CountryRegionCode, value) = false) Then
                If Me._CountryRegion.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._CountryRegionCode = value
                Me.SendPropertyChanged("CountryRegionCode")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsOnlyStateProvinceFlag", DbType:="bit NOT NULL")>  _
    <Global.System.ComponentModel.Description("Person.StateProvince.IsOnlyStateProvinceFlag: 0 = StateProvinceCode exists. 1 = StateProvi"& _ 
        "nceCode unavailable, using CountryRegionCode.")>  _
    Public Property IsOnlyStateProvinceFlag() As Boolean
        Get
            Return Me._IsOnlyStateProvinceFlag
        End Get
        Set
            If ((Me._IsOnlyStateProvinceFlag = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IsOnlyStateProvinceFlag = value
                Me.SendPropertyChanged("IsOnlyStateProvinceFlag")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
    <Global.System.ComponentModel.Description("Person.StateProvince.Name: State or province description."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_StateProvince_Name (Name)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TerritoryID", DbType:="int NOT NULL")>  _
    <Global.System.ComponentModel.Description("Person.StateProvince.TerritoryID: ID of the territory in which the state or province is loc"& _ 
        "ated. Foreign key to SalesTerritory.SalesTerritoryID.")>  _
    Public Property TerritoryID() As Integer
        Get
            Return Me._TerritoryID
        End Get
        Set
            If ((Me._TerritoryID = value)  _
                        = false) Then
                If Me._SalesTerritory.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._TerritoryID = value
                Me.SendPropertyChanged("TerritoryID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true)>  _
    <Global.System.ComponentModel.Description("Person.StateProvince.rowguid: ROWGUIDCOL number uniquely identifying the record. Used t"& _ 
        "o support a merge replication sample."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_StateProvince_rowguid (rowguid)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true)>  _
    <Global.System.ComponentModel.Description("Person.StateProvince.ModifiedDate: Date and time the record was last updated.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="StateProvince_Address", Storage:="_Addresses", ThisKey:="Id", OtherKey:="StateProvinceID")>  _
    Public Property Addresses() As EntitySet(Of Address)
        Get
            Return Me._Addresses
        End Get
        Set
            Me._Addresses.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="StateProvince_SalesTaxRate", Storage:="_SalesTaxRates", ThisKey:="Id", OtherKey:="StateProvinceID")>  _
    Public Property SalesTaxRates() As EntitySet(Of SalesTaxRate)
        Get
            Return Me._SalesTaxRates
        End Get
        Set
            Me._SalesTaxRates.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CountryRegion_StateProvince", Storage:="_CountryRegion", ThisKey:="CountryRegionCode", OtherKey:="Code", IsForeignKey:=true)>  _
    Public Property CountryRegion() As CountryRegion
        Get
            Return Me._CountryRegion.Entity
        End Get
        Set
            Dim previousValue As CountryRegion = Me._CountryRegion.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._CountryRegion.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((Not (previousValue) Is Nothing)  _
                            = true) Then
                    Me._CountryRegion.Entity = Nothing
                    previousValue.StateProvinces.Remove(Me)
                End If
                Me._CountryRegion.Entity = value
                If ((Not (value) Is Nothing)  _
                            = true) Then
                    value.StateProvinces.Add(Me)
                    Me._CountryRegionCode = value.Code
                Else
                    Me._CountryRegionCode = Nothing
                End If
                Me.SendPropertyChanged("CountryRegion")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesTerritory_StateProvince", Storage:="_SalesTerritory", ThisKey:="TerritoryID", OtherKey:="TerritoryID", IsForeignKey:=true)>  _
    Public Property SalesTerritory() As SalesTerritory
        Get
            Return Me._SalesTerritory.Entity
        End Get
        Set
            Dim previousValue As SalesTerritory = Me._SalesTerritory.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._SalesTerritory.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((Not (previousValue) Is Nothing)  _
                            = true) Then
                    Me._SalesTerritory.Entity = Nothing
                    previousValue.StateProvinces.Remove(Me)
                End If
                Me._SalesTerritory.Entity = value
                If ((Not (value) Is Nothing)  _
                            = true) Then
                    value.StateProvinces.Add(Me)
                    Me._TerritoryID = value.TerritoryID
                Else
                    Me._TerritoryID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("SalesTerritory")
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
    
    Private Sub attach_Addresses(ByVal entity As Address)
        Me.SendPropertyChanging
        entity.StateProvince = Me
    End Sub
    
    Private Sub detach_Addresses(ByVal entity As Address)
        Me.SendPropertyChanging
        entity.StateProvince = Nothing
    End Sub
    
    Private Sub attach_SalesTaxRates(ByVal entity As SalesTaxRate)
        Me.SendPropertyChanging
        entity.StateProvince = Me
    End Sub
    
    Private Sub detach_SalesTaxRates(ByVal entity As SalesTaxRate)
        Me.SendPropertyChanging
        entity.StateProvince = Nothing
    End Sub
    
End Class
