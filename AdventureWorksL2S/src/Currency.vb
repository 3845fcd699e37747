' Maps a row of the ISO currency lookup table to a LINQ to SQL entity and keeps three child
' collections keyed by its Code: the country-region links, and two sets of CurrencyRate rows, one
' matched on FromCurrencyCode and one on ToCurrencyCode. Scalar setters raise PropertyChanging
' before and PropertyChanged after a write, and only when the value differs, so a tracking
' DataContext sees the original state first. Each EntitySet built in the constructor calls its own
' attach or detach handler, which points the child's back-reference at this currency or clears it.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping



<Table(Name:="Sales.Currency"),  _
 Description("Sales.Currency: Lookup table containing standard ISO currencies." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Currency_CurrencyCode (CurrencyCode); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &  _
    "AK_Currency_Name (Name)")>  _
Public Class Currency
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' Reused for every changing notification; its empty name tells listeners only that some member
    ''' of this currency is about to change, and saves an allocation per write.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _Code As String
    
    Private _Name As String
    
    Private _ModifiedDate As Date
    
    Private _CountryRegionCurrencies As EntitySet(Of CountryRegionCurrency)
    
    Private _CurrencyRatesByFromCurrencyCode As EntitySet(Of CurrencyRate)
    
    Private _CurrencyRatesByToCurrencyCode As EntitySet(Of CurrencyRate)
    
    Public Sub New()
        MyBase.New
        Me._CountryRegionCurrencies = New EntitySet(Of CountryRegionCurrency)(AddressOf Me.attach_CountryRegionCurrencies, AddressOf Me.detach_CountryRegionCurrencies)
        ' A rate belongs to two currencies at once: one converting USD to EUR sits in the USD
        ' object's From set and in the EUR object's To set, so each set needs handlers that set a
        ' different back-reference.
        Me._CurrencyRatesByFromCurrencyCode = New EntitySet(Of CurrencyRate)(AddressOf Me.attach_CurrencyRatesByFromCurrencyCode, AddressOf Me.detach_CurrencyRatesByFromCurrencyCode)
        Me._CurrencyRatesByToCurrencyCode = New EntitySet(Of CurrencyRate)(AddressOf Me.attach_CurrencyRatesByToCurrencyCode, AddressOf Me.detach_CurrencyRatesByToCurrencyCode)
    End Sub
    
    <Column(Name:="CurrencyCode", Storage:="_Code", DbType:="nchar(3) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true),  _
     Description("Sales.Currency.CurrencyCode: The ISO code for the Currency." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Currency_CurrencyCode (CurrencyCode)")>  _
    Public Property Code() As String
        Get
            Return Me._Code
        End Get
        Set
            ' Values read from the nchar(3) column are three characters, e.g. "USD"; the ordinal
            ' String.Equals check skips events when the same code, or Nothing again, is assigned.
            If String.Equals(Me._Code, value) = false Then
                Me.SendPropertyChanging
                Me._Code = value
                Me.SendPropertyChanged("Code")
            End If
        End Set
    End Property
    
    <Column(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
     Description("Sales.Currency.Name: Currency name." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Currency_Name (Name)")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            If String.Equals(Me._Name, value) = false Then
                Me.SendPropertyChanging
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Description("Sales.Currency.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            ' The database supplies this value and AutoSync.Always reads it back after every
            ' insert and update, so a locally set value is replaced by the stored one after the
            ' next submit.
            If (Me._ModifiedDate <> value) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    <Association(Name:="Currency_CountryRegionCurrency", Storage:="_CountryRegionCurrencies", ThisKey:="Code", OtherKey:="CurrencyCode")>  _
    Public Property CountryRegionCurrencies() As EntitySet(Of CountryRegionCurrency)
        Get
            Return Me._CountryRegionCurrencies
        End Get
        Set
            Me._CountryRegionCurrencies.Assign(value)
        End Set
    End Property
    
    <Association(Name:="Currency_CurrencyRate", Storage:="_CurrencyRatesByFromCurrencyCode", ThisKey:="Code", OtherKey:="FromCurrencyCode")>  _
    Public Property CurrencyRatesByFromCurrencyCode() As EntitySet(Of CurrencyRate)
        Get
            Return Me._CurrencyRatesByFromCurrencyCode
        End Get
        Set
            ' Assign swaps the contents, not the set object, so the detach handler runs for each
            ' rate removed and the attach handler for each rate added.
            Me._CurrencyRatesByFromCurrencyCode.Assign(value)
        End Set
    End Property
    
    <Association(Name:="Currency_CurrencyRate1", Storage:="_CurrencyRatesByToCurrencyCode", ThisKey:="Code", OtherKey:="ToCurrencyCode")>  _
    Public Property CurrencyRatesByToCurrencyCode() As EntitySet(Of CurrencyRate)
        Get
            Return Me._CurrencyRatesByToCurrencyCode
        End Get
        Set
            Me._CurrencyRatesByToCurrencyCode.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_CountryRegionCurrencies(ByVal entity As CountryRegionCurrency)
        Me.SendPropertyChanging
        ' The changing event fires on this currency before the child's back-reference is set, so a
        ' tracker can snapshot this side of the link first.
        entity.Currency = Me
    End Sub
    
    Private Sub detach_CountryRegionCurrencies(ByVal entity As CountryRegionCurrency)
        Me.SendPropertyChanging
        entity.Currency = Nothing
    End Sub
    
    Private Sub attach_CurrencyRatesByFromCurrencyCode(ByVal entity As CurrencyRate)
        Me.SendPropertyChanging
        entity.CurrencyByFromCurrencyCode = Me
    End Sub
    
    Private Sub detach_CurrencyRatesByFromCurrencyCode(ByVal entity As CurrencyRate)
        Me.SendPropertyChanging
        ' Clearing only CurrencyByFromCurrencyCode leaves the rate's To side untouched, since the
        ' two associations are independent.
        entity.CurrencyByFromCurrencyCode = Nothing
    End Sub
    
    Private Sub attach_CurrencyRatesByToCurrencyCode(ByVal entity As CurrencyRate)
        Me.SendPropertyChanging
        ' Uses the To back-reference, unlike the From handler, so a rate added here makes this
        ' currency the target of that conversion.
        entity.CurrencyByToCurrencyCode = Me
    End Sub
    
    Private Sub detach_CurrencyRatesByToCurrencyCode(ByVal entity As CurrencyRate)
        Me.SendPropertyChanging
        entity.CurrencyByToCurrencyCode = Nothing
    End Sub
End Class
