Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.CountryRegionCurrency"), _
 Description("Sales.CountryRegionCurrency: Cross-reference table mapping ISO currency codes to a country or region.
Indexes:
PK_CountryRegionCurrency_CountryRegionCode_CurrencyCode (CountryRegionCode, CurrencyCode); 
IX_CountryRegionCurrency_CurrencyCode (CurrencyCode)")> _
Partial Public Class CountryRegionCurrency
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _CountryRegionCode As String

    Private _CurrencyCode As String

    Private _ModifiedDate As System.DateTime

    Private _CountryRegion As System.Data.Linq.EntityRef(Of CountryRegion)

    Private _Currency As System.Data.Linq.EntityRef(Of Currency)

#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnCountryRegionCodeChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnCountryRegionCodeChanged()
    End Sub
    Partial Private Sub OnCurrencyCodeChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnCurrencyCodeChanged()
    End Sub
    Partial Private Sub OnModifiedDateChanging(ByVal value As System.DateTime)
    End Sub
    Partial Private Sub OnModifiedDateChanged()
    End Sub
#End Region

    Public Sub New()

        MyBase.New()

        Me._CountryRegion = New System.Data.Linq.EntityRef(Of CountryRegion)

        Me._Currency = New System.Data.Linq.EntityRef(Of Currency)

        OnCreated()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CountryRegionCode", DbType:="nvarchar(3) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True), _
     Description("Sales.CountryRegionCurrency.CountryRegionCode: ISO code for countries and regions. Foreign key to CountryRegion.CountryRegionCode.
PK_CountryRegionCurrency_CountryRegionCode_CurrencyCode (CountryRegionCode, CurrencyCode)")> _
    Public Property CountryRegionCode() As String
        Get
            Return Me._CountryRegionCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CountryRegionCode, value) = False) Then
                If Me._CountryRegion.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.OnCountryRegionCodeChanging(value)
                Me.SendPropertyChanging()
                Me._CountryRegionCode = value
                Me.SendPropertyChanged("CountryRegionCode")
                Me.OnCountryRegionCodeChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CurrencyCode", DbType:="nchar(3) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True), _
     Description("Sales.CountryRegionCurrency.CurrencyCode: ISO standard currency code. Foreign key to Currency.CurrencyCode.
PK_CountryRegionCurrency_CountryRegionCode_CurrencyCode (CountryRegionCode, CurrencyCode); 
IX_CountryRegionCurrency_CurrencyCode (CurrencyCode)")> _
    Public Property CurrencyCode() As String
        Get
            Return Me._CurrencyCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CurrencyCode, value) = False) Then
                If Me._Currency.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.OnCurrencyCodeChanging(value)
                Me.SendPropertyChanging()
                Me._CurrencyCode = value
                Me.SendPropertyChanged("CurrencyCode")
                Me.OnCurrencyCodeChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=True), _
     Description("Sales.CountryRegionCurrency.ModifiedDate: Date and time the record was last updated.")> _
    Public Property ModifiedDate() As System.DateTime
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal value As System.DateTime)
            If (System.DateTime.Compare(Me._ModifiedDate, value) <> 0) Then
                Me.OnModifiedDateChanging(value)
                Me.SendPropertyChanging()
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
                Me.OnModifiedDateChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CountryRegion_CountryRegionCurrency", Storage:="_CountryRegion", ThisKey:="CountryRegionCode", OtherKey:="Code", IsForeignKey:=True)> _
    Public Property CountryRegion() As CountryRegion
        Get
            Return Me._CountryRegion.Entity
        End Get
        Set(ByVal value As CountryRegion)
            Dim previousValue As CountryRegion = Me._CountryRegion.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._CountryRegion.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                            = False) Then
                    Me._CountryRegion.Entity = Nothing
                    previousValue.CountryRegionCurrencies.Remove(Me)
                End If
                Me._CountryRegion.Entity = value
                If ((value Is Nothing) _
                            = False) Then
                    value.CountryRegionCurrencies.Add(Me)
                    Me._CountryRegionCode = value.Code
                Else
                    Me._CountryRegionCode = Nothing
                End If
                Me.SendPropertyChanged("CountryRegion")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Currency_CountryRegionCurrency", Storage:="_Currency", ThisKey:="CurrencyCode", OtherKey:="Code", IsForeignKey:=True)> _
    Public Property Currency() As Currency
        Get
            Return Me._Currency.Entity
        End Get
        Set(ByVal value As Currency)
            Dim previousValue As Currency = Me._Currency.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Currency.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                            = False) Then
                    Me._Currency.Entity = Nothing
                    previousValue.CountryRegionCurrencies.Remove(Me)
                End If
                Me._Currency.Entity = value
                If ((value Is Nothing) _
                            = False) Then
                    value.CountryRegionCurrencies.Add(Me)
                    Me._CurrencyCode = value.Code
                Else
                    Me._CurrencyCode = Nothing
                End If
                Me.SendPropertyChanged("Currency")
            End If
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class
