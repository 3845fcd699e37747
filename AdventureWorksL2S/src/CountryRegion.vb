' Maps a LINQ to SQL entity onto the Person.CountryRegion table, with Code as the primary key, a
' name, a database-stamped modified date, and two child collections. Each scalar setter raises
' PropertyChanging before it stores a new value and PropertyChanged after, so a change tracker can
' record the old state first. The currency and state-province collections are EntitySets keyed
' from Code to each child's CountryRegionCode. Their attach and detach callbacks keep each child's
' CountryRegion reference in step with its membership in the set.
Option Strict On
Option Explicit On

<Global.System.ComponentModel.DescriptionAttribute("Person.CountryRegion: Lookup table containing the ISO standard codes for countries and re"& _ 
"gions." & vbCrLf & "Indexes:" & vbCrLf & "PK_CountryRegion_CountryRegionCode (CountryRegionCode); " & vbCrLf & "AK_Coun"& _ 
"tryRegion_Name (Name)"),  _
 Global.System.Data.Linq.Mapping.TableAttribute(Name:="Person.CountryRegion")>  _
Public Class CountryRegion
	Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance with an empty property name is reused for every PropertyChanging event,
	''' so raising it allocates nothing.
	''' </summary>
	Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _Code As String
	
	Private _Name As String
	
	Private _ModifiedDate As Date
	
	Private _CountryRegionCurrencies As Global.System.Data.Linq.EntitySet(Of CountryRegionCurrency)
	
	Private _StateProvinces As Global.System.Data.Linq.EntitySet(Of StateProvince)
	
	Public Sub New()
		MyBase.New
		' The callbacks passed here run when an entity is added to or removed from the set, which
		' keeps both sides of the association consistent.
		Me._CountryRegionCurrencies = New Global.System.Data.Linq.EntitySet(Of CountryRegionCurrency)(AddressOf Me.attach_CountryRegionCurrencies, AddressOf Me.detach_CountryRegionCurrencies)
		Me._StateProvinces = New Global.System.Data.Linq.EntitySet(Of StateProvince)(AddressOf Me.attach_StateProvinces, AddressOf Me.detach_StateProvinces)
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="CountryRegionCode", Storage:="_Code", DbType:="nvarchar(3) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Person.CountryRegion.CountryRegionCode: ISO standard code for countries and regions." & vbCrLf & "P"& _ 
	"K_CountryRegion_CountryRegionCode (CountryRegionCode)")>  _
	Public Property Code() As String
		Get
			Return Me._Code
		End Get
		Set
			' The shared String.Equals treats two Nothing values as equal, so assigning Nothing
			' over Nothing raises no events.
			If (String.Equals(Me._Code, value) = false) Then
				' Changing is raised while the old value is still in the field, so a listener can
				' capture it before it is overwritten.
				Me.SendPropertyChanging
				Me._Code = value
				Me.SendPropertyChanged("Code")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
	 Global.System.ComponentModel.DescriptionAttribute("Person.CountryRegion.Name: Country or region name." & vbCrLf & "AK_CountryRegion_Name (Name)")>  _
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
	
	''' <summary>
	''' IsDbGenerated with AutoSync.Always means LINQ to SQL reads this column back after each
	''' insert and update, so a value assigned here can be replaced by the database's value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Person.CountryRegion.ModifiedDate: Date and time the record was last updated.")>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CountryRegion_CountryRegionCurrency", Storage:="_CountryRegionCurrencies", ThisKey:="Code", OtherKey:="CountryRegionCode")>  _
	Public Property CountryRegionCurrencies() As Global.System.Data.Linq.EntitySet(Of CountryRegionCurrency)
		Get
			Return Me._CountryRegionCurrencies
		End Get
		Set
			' Assign replaces the set's contents instead of the field, so the instance built in
			' the constructor, with its callbacks, stays in place.
			Me._CountryRegionCurrencies.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CountryRegion_StateProvince", Storage:="_StateProvinces", ThisKey:="Code", OtherKey:="CountryRegionCode")>  _
	Public Property StateProvinces() As Global.System.Data.Linq.EntitySet(Of StateProvince)
		Get
			Return Me._StateProvinces
		End Get
		Set
			Me._StateProvinces.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the hidden delegate field Visual Basic creates for the event,
		' and it is Nothing when no handler is subscribed.
		If ((Not (Me.PropertyChangingEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing) _
					= true) Then
			' Unlike the changing event, each call builds new arguments because they carry the
			' specific property name.
			RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' The parent raises its own Changing event first, then points the child's CountryRegion at
	''' itself.
	''' </summary>
	Private Sub attach_CountryRegionCurrencies(ByVal entity As CountryRegionCurrency)
		Me.SendPropertyChanging
		entity.CountryRegion = Me
	End Sub
	
	Private Sub detach_CountryRegionCurrencies(ByVal entity As CountryRegionCurrency)
		Me.SendPropertyChanging
		' Removing a currency from the set clears its reference to this region.
		entity.CountryRegion = Nothing
	End Sub
	
	Private Sub attach_StateProvinces(ByVal entity As StateProvince)
		Me.SendPropertyChanging
		' The same attach pattern is applied to state provinces.
		entity.CountryRegion = Me
	End Sub
	
	Private Sub detach_StateProvinces(ByVal entity As StateProvince)
		Me.SendPropertyChanging
		' Clearing the back reference leaves the province without a parent region.
		entity.CountryRegion = Nothing
	End Sub
End Class
