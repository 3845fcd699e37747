' Maps two tables, CurrencyRate and Customer, to LINQ to SQL entity classes that report every
' change through INotifyPropertyChanging and INotifyPropertyChanged. Each column property compares
' the incoming value with its backing field. When the value differs, the setter raises
' PropertyChanging before the write and PropertyChanged after it. Foreign-key columns refuse a
' direct change once their EntityRef holds a loaded or assigned entity, so the key and the
' reference cannot drift apart. Association setters keep both ends in step by moving the entity
' between parent collections and copying the key. EntitySet fields are built with attach and
' detach callbacks that set or clear the child's back reference.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

''' <summary>
''' Entity for one exchange-rate row. It holds two separate references to Currency, one per code
''' column, plus the orders that point at this rate.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.CurrencyRate"), Global.System.ComponentModel.Description("Sales.CurrencyRate: Currency exchange rates." & vbCrLf & "Indexes:" & vbCrLf & "PK_CurrencyRate_CurrencyRateID (CurrencyRateID); " & vbCrLf & "AK_CurrencyRate_CurrencyRateDate_FromCurrencyCode_ToCurrencyCode (CurrencyRateDate, FromCurrencyCode, ToCurrencyCode)")>  _
Public Class CurrencyRate
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' Passing the callbacks here means adding or removing an order through SalesOrderHeaders also
	''' updates that order's CurrencyRate. EntityRef is a structure, so assigning Nothing gives a
	''' default ref with no loaded or assigned value, which lets the code columns be set freely
	''' until a Currency is attached.
	''' </summary>
	Public Sub New()
		_SalesOrderHeaders = New EntitySet(Of SalesOrderHeader)(AddressOf attach_SalesOrderHeaders, AddressOf detach_SalesOrderHeaders)
		_CurrencyByFromCurrencyCode = Nothing
		_CurrencyByToCurrencyCode = Nothing
	End Sub
	
	''' <summary>
	''' Store-only identity value. LINQ to SQL writes it through the Storage name on the column
	''' attribute.
	''' </summary>
	Private _Id As Integer
	
	Private _Date1 As Date
	
	Private _FromCurrencyCode As String
	
	Private _ToCurrencyCode As String
	
	Private _AverageRate As Decimal
	
	Private _EndOfDayRate As Decimal
	
	Private _ModifiedDate As Date
	
	''' <summary>
	''' Orders whose CurrencyRateID equals Id. The set is filled lazily or by the attach callback.
	''' </summary>
	Private _SalesOrderHeaders As EntitySet(Of SalesOrderHeader)
	
	''' <summary>
	''' Matched on FromCurrencyCode = Currency.Code. Its HasLoadedOrAssignedValue flag decides
	''' whether FromCurrencyCode may still be set directly.
	''' </summary>
	Private _CurrencyByFromCurrencyCode As EntityRef(Of Currency)
	
	''' <summary>
	''' Matched on ToCurrencyCode = Currency.Code. It is kept apart from the From reference so one
	''' rate can point at two different currencies.
	''' </summary>
	Private _CurrencyByToCurrencyCode As EntityRef(Of Currency)
	
	<Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")> _
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	<Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")> _
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' One shared instance with an empty property name serves every PropertyChanging raise, so no
	''' allocation happens per set. Listeners learn only that the entity is about to change, not
	''' which property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key. With AutoSync.OnInsert, the database-generated value is read back into _Id
	''' after an insert, so any value set before submitting is replaced.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, Name:="CurrencyRateID"), Global.System.ComponentModel.Description("Sales.CurrencyRate.CurrencyRateID: Primary key for CurrencyRate records." & vbCrLf & "PK_CurrencyRate_CurrencyRateID (CurrencyRateID)")>  _
	Public Property Id() As Integer
		Get
			Return Me._Id
		End Get
		Set(value As Integer)
			' "(a = b) = false" is an inequality test. Setting the same value raises neither
			' event, so a change tracker does not see a modification.
			If ((Me._Id = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Id = value
				Me.SendPropertyChanged("Id")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Date1", DbType:="datetime NOT NULL", Name:="CurrencyRateDate"), Global.System.ComponentModel.Description("Sales.CurrencyRate.CurrencyRateDate: Date and time the exchange rate was obtained." & vbCrLf & "AK_CurrencyRate_CurrencyRateDate_FromCurrencyCode_ToCurrencyCode (CurrencyRateDate, F"& _ 
		"romCurrencyCode, ToCurrencyCode)")>  _
	Public Property Date1() As Date
		Get
			Return Me._Date1
		End Get
		Set(value As Date)
			' DateTime.Compare looks only at ticks. A value that differs only in Kind counts as
			' unchanged and raises no events.
			If (DateTime.Compare(Me._Date1, value) <> 0) Then
				Me.SendPropertyChanging
				Me._Date1 = value
				Me.SendPropertyChanged("Date1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FromCurrencyCode", DbType:="nchar(3) NOT NULL", CanBeNull:=false), Global.System.ComponentModel.Description("Sales.CurrencyRate.FromCurrencyCode: Exchange rate was converted from this curre"& _ 
		"ncy code." & vbCrLf & "AK_CurrencyRate_CurrencyRateDate_FromCurrencyCode_ToCurrencyCode (CurrencyR"& _ 
		"ateDate, FromCurrencyCode, ToCurrencyCode)")>  _
	Public Property FromCurrencyCode() As String
		Get
			Return Me._FromCurrencyCode
		End Get
		Set(value As String)
			' The shared String.Equals is ordinal and accepts Nothing. Nothing and "" count as
			' different, so changing one to the other raises both events.
			If (String.Equals(Me._FromCurrencyCode, value) = false) Then
				' Once a Currency is loaded or assigned, the code may change only through
				' CurrencyByFromCurrencyCode. This check comes after the equality test, so
				' reassigning the current code does not throw.
				If Me._CurrencyByFromCurrencyCode.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._FromCurrencyCode = value
				Me.SendPropertyChanged("FromCurrencyCode")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ToCurrencyCode", DbType:="nchar(3) NOT NULL", CanBeNull:=false), Global.System.ComponentModel.Description("Sales.CurrencyRate.ToCurrencyCode: Exchange rate was converted to this currency"& _ 
		" code." & vbCrLf & "AK_CurrencyRate_CurrencyRateDate_FromCurrencyCode_ToCurrencyCode (CurrencyRateDa"& _ 
		"te, FromCurrencyCode, ToCurrencyCode)")>  _
	Public Property ToCurrencyCode() As String
		Get
			Return Me._ToCurrencyCode
		End Get
		Set(value As String)
			' Same rule as FromCurrencyCode, guarded by the To reference instead.
			If (String.Equals(Me._ToCurrencyCode, value) = false) Then
				If Me._CurrencyByToCurrencyCode.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._ToCurrencyCode = value
				Me.SendPropertyChanged("ToCurrencyCode")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A money column mapped to Decimal. The equality test uses decimal value comparison, so 1.50
	''' and 1.5 count as equal.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AverageRate", DbType:="money NOT NULL"), Global.System.ComponentModel.Description("Sales.CurrencyRate.AverageRate: Average exchange rate for the day.")>  _
	Public Property AverageRate() As Decimal
		Get
			Return Me._AverageRate
		End Get
		Set(value As Decimal)
			If ((Me._AverageRate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._AverageRate = value
				Me.SendPropertyChanged("AverageRate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EndOfDayRate", DbType:="money NOT NULL"), Global.System.ComponentModel.Description("Sales.CurrencyRate.EndOfDayRate: Final exchange rate for the day.")>  _
	Public Property EndOfDayRate() As Decimal
		Get
			Return Me._EndOfDayRate
		End Get
		Set(value As Decimal)
			If ((Me._EndOfDayRate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._EndOfDayRate = value
				Me.SendPropertyChanged("EndOfDayRate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' IsDbGenerated with AutoSync.Always makes LINQ to SQL refresh this field from the database
	''' after each insert and update, overwriting anything set locally.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), Global.System.ComponentModel.Description("Sales.CurrencyRate.ModifiedDate: Date and time the record was last updated.")>  _
	Public Property ModifiedDate() As Date
		Get
			Return Me._ModifiedDate
		End Get
		Set(value As Date)
			If (DateTime.Compare(Me._ModifiedDate, value) <> 0) Then
				Me.SendPropertyChanging
				Me._ModifiedDate = value
				Me.SendPropertyChanged("ModifiedDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Assign replaces the contents of the existing set rather than the field. The attach and
	''' detach callbacks from the constructor therefore stay wired.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CurrencyRate_SalesOrderHeader", Storage:="_SalesOrderHeaders", ThisKey:="Id", OtherKey:="CurrencyRateID")>  _
	Public Property SalesOrderHeaders() As EntitySet(Of SalesOrderHeader)
		Get
			Return Me._SalesOrderHeaders
		End Get
		Set(value As EntitySet(Of SalesOrderHeader))
			Me._SalesOrderHeaders.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Object-side setter for the From currency. It also owns updating FromCurrencyCode, since that
	''' column setter throws once this reference is assigned.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Currency_CurrencyRate", Storage:="_CurrencyByFromCurrencyCode", ThisKey:="FromCurrencyCode", OtherKey:="Code", IsForeignKey:=true)>  _
	Public Property CurrencyByFromCurrencyCode() As Currency
		Get
			Return Me._CurrencyByFromCurrencyCode.Entity
		End Get
		Set(value As Currency)
			Dim previousValue As Currency = Me._CurrencyByFromCurrencyCode.Entity
			' The second clause lets the first assignment through even when it equals the current
			' empty value. Setting Nothing on a fresh entity still marks the ref as assigned and
			' clears the key.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._CurrencyByFromCurrencyCode.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' The ref is cleared before the old currency's collection is touched. A call
					' back into this setter during that removal then finds no previous value and
					' does not repeat the removal.
					Me._CurrencyByFromCurrencyCode.Entity = Nothing
					previousValue.CurrencyRatesByFromCurrencyCode.Remove(Me)
				End If
				Me._CurrencyByFromCurrencyCode.Entity = value
				If (Not (value) Is Nothing) Then
					value.CurrencyRatesByFromCurrencyCode.Add(Me)
					' The backing field is written directly, bypassing the FromCurrencyCode
					' setter, which would throw now that the ref is assigned. For example, a
					' currency whose Code is "USD" sets _FromCurrencyCode to "USD" without a
					' FromCurrencyCode change event.
					Me._FromCurrencyCode = value.Code
				Else
					' Detaching leaves the key empty, so the code column and the reference agree
					' that no currency is linked.
					Me._FromCurrencyCode = CType(Nothing,String)
				End If
				Me.SendPropertyChanged("CurrencyByFromCurrencyCode")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Mirrors CurrencyByFromCurrencyCode for the To side. It uses the separate
	''' CurrencyRatesByToCurrencyCode collection, so a rate whose two codes match the same currency
	''' is listed in both of its collections.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Currency_CurrencyRate1", Storage:="_CurrencyByToCurrencyCode", ThisKey:="ToCurrencyCode", OtherKey:="Code", IsForeignKey:=true)>  _
	Public Property CurrencyByToCurrencyCode() As Currency
		Get
			Return Me._CurrencyByToCurrencyCode.Entity
		End Get
		Set(value As Currency)
			Dim previousValue As Currency = Me._CurrencyByToCurrencyCode.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._CurrencyByToCurrencyCode.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._CurrencyByToCurrencyCode.Entity = Nothing
					previousValue.CurrencyRatesByToCurrencyCode.Remove(Me)
				End If
				Me._CurrencyByToCurrencyCode.Entity = value
				If (Not (value) Is Nothing) Then
					value.CurrencyRatesByToCurrencyCode.Add(Me)
					Me._ToCurrencyCode = value.Code
				Else
					Me._ToCurrencyCode = CType(Nothing,String)
				End If
				Me.SendPropertyChanged("CurrencyByToCurrencyCode")
			End If
		End Set
	End Property
	
	''' <summary>
	''' In VB, PropertyChangingEvent is the event's underlying delegate. Checking it skips the raise
	''' when no handler is attached.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging() 
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Unlike the changing event, a new args object is built per call so that it can carry the
	''' property name.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' The EntitySet calls this when an order is added. PropertyChanging is raised on this rate
	''' first, then the order's CurrencyRate is pointed back here.
	''' </summary>
	Private Sub attach_SalesOrderHeaders(ByVal entity As SalesOrderHeader) 
		Me.SendPropertyChanging
		entity.CurrencyRate = Me
	End Sub
	
	''' <summary>
	''' The EntitySet calls this when an order is removed. It clears the order's CurrencyRate, the
	''' reverse of attach.
	''' </summary>
	Private Sub detach_SalesOrderHeaders(ByVal entity As SalesOrderHeader) 
		Me.SendPropertyChanging
		entity.CurrencyRate = Nothing
	End Sub
End Class

''' <summary>
''' Entity for one customer row. It has optional one-to-one links to Store and Individual, an
''' optional territory, and collections of orders and addresses.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.Customer"), Global.System.ComponentModel.Description("Sales.Customer: Current customer information. Also see the Individual and Store tables." & vbCrLf & "Indexes:" & vbCrLf & "PK_Customer_CustomerID (CustomerID); " & vbCrLf & "AK_Customer_AccountNumber (AccountNumber); " & vbCrLf & "AK_Customer_rowguid (rowguid); " & vbCrLf & "IX_Customer_TerritoryID (TerritoryID)")>  _
Public Class Customer
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' Same wiring as CurrencyRate: the two EntitySets get back-reference callbacks, and the three
	''' EntityRefs start with no loaded or assigned value.
	''' </summary>
	Public Sub New()
		_Store = Nothing
		_SalesOrderHeaders = New EntitySet(Of SalesOrderHeader)(AddressOf attach_SalesOrderHeaders, AddressOf detach_SalesOrderHeaders)
		_CustomerAddresses = New EntitySet(Of CustomerAddress)(AddressOf attach_CustomerAddresses, AddressOf detach_CustomerAddresses)
		_Individual = Nothing
		_SalesTerritory = Nothing
	End Sub
	
	Private _Id As Integer
	
	''' <summary>
	''' Nullable because the int column allows NULL; a customer may have no territory.
	''' </summary>
	Private _TerritoryID As System.Nullable(Of Integer)
	
	Private _AccountNumber As String
	
	Private _Type As Char
	
	Private _Rowguid As System.Guid
	
	Private _ModifiedDate As Date
	
	Private _Store As EntityRef(Of Store)
	
	Private _SalesOrderHeaders As EntitySet(Of SalesOrderHeader)
	
	Private _CustomerAddresses As EntitySet(Of CustomerAddress)
	
	Private _Individual As EntityRef(Of Individual)
	
	Private _SalesTerritory As EntityRef(Of SalesTerritory)
	
	<Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")> _
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	<Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")> _
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, Name:="CustomerID"), Global.System.ComponentModel.Description("Sales.Customer.CustomerID: Primary key for Customer records." & vbCrLf & "PK_Customer_Custom"& _ 
		"erID (CustomerID)")>  _
	Public Property Id() As Integer
		Get
			Return Me._Id
		End Get
		Set(value As Integer)
			If ((Me._Id = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Id = value
				Me.SendPropertyChanged("Id")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TerritoryID", DbType:="int"), Global.System.ComponentModel.Description("Sales.Customer.TerritoryID: ID of the territory in which the customer is located. For"& _ 
		"eign key to SalesTerritory.SalesTerritoryID." & vbCrLf & "IX_Customer_TerritoryID (TerritoryID)")>  _
	Public Property TerritoryID() As System.Nullable(Of Integer)
		Get
			Return Me._TerritoryID
		End Get
		Set(value As System.Nullable(Of Integer))
			' Nullable.Equals treats two empty values as equal and an empty value as different
			' from 0. Clearing the territory therefore raises events only when one was set.
			If (Me._TerritoryID.Equals(value) = false) Then
				' Once SalesTerritory is loaded or assigned, TerritoryID can change only through
				' that property.
				If Me._SalesTerritory.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._TerritoryID = value
				Me.SendPropertyChanged("TerritoryID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Generated by the database and refreshed with AutoSync.Always. A local assignment is tracked
	''' but replaced by the stored value after submitting.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AccountNumber", AutoSync:=AutoSync.Always, DbType:="varchar(10) NOT NULL", CanBeNull:=false, IsDbGenerated:=true), Global.System.ComponentModel.Description("Sales.Customer.AccountNumber: Unique number identifying the customer assigned by"& _ 
		" the accounting system." & vbCrLf & "AK_Customer_AccountNumber (AccountNumber)")>  _
	Public Property AccountNumber() As String
		Get
			Return Me._AccountNumber
		End Get
		Set(value As String)
			If (String.Equals(Me._AccountNumber, value) = false) Then
				Me.SendPropertyChanging
				Me._AccountNumber = value
				Me.SendPropertyChanged("AccountNumber")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Type", DbType:="nchar(1) NOT NULL", Name:="CustomerType"), Global.System.ComponentModel.Description("Sales.Customer.CustomerType: Customer type: I = Individual, S = Store")>  _
	Public Property Type() As Char
		Get
			Return Me._Type
		End Get
		Set(value As Char)
			If ((Me._Type = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Type = value
				Me.SendPropertyChanged("Type")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Guid compared with the value equality operator. It is also database-generated and refreshed
	''' after each save.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true, Name:="rowguid"), Global.System.ComponentModel.Description("Sales.Customer.rowguid: ROWGUIDCOL number uniquely identifying the record. Used"& _ 
		" to support a merge replication sample." & vbCrLf & "AK_Customer_rowguid (rowguid)")>  _
	Public Property Rowguid() As System.Guid
		Get
			Return Me._Rowguid
		End Get
		Set(value As System.Guid)
			If (Me._Rowguid = value  _
						= false) Then
				Me.SendPropertyChanging
				Me._Rowguid = value
				Me.SendPropertyChanged("Rowguid")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), Global.System.ComponentModel.Description("Sales.Customer.ModifiedDate: Date and time the record was last updated.")>  _
	Public Property ModifiedDate() As Date
		Get
			Return Me._ModifiedDate
		End Get
		Set(value As Date)
			If (DateTime.Compare(Me._ModifiedDate, value) <> 0) Then
				Me.SendPropertyChanging
				Me._ModifiedDate = value
				Me.SendPropertyChanged("ModifiedDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-to-one link that is not a foreign key on this side: the Store row carries CustomerID =
	''' Id. The setter therefore only sets the Store's Customer and copies no key here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Customer_Store", Storage:="_Store", ThisKey:="Id", OtherKey:="CustomerID", IsForeignKey:=false, IsUnique:=true)>  _
	Public Property Store() As Store
		Get
			Return Me._Store.Entity
		End Get
		Set(value As Store)
			Dim previousValue As Store = Me._Store.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Store.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Store.Entity = Nothing
					' The old store's back reference is cleared after this ref is emptied, so the
					' pair is unlinked on both sides.
					previousValue.Customer = Nothing
				End If
				Me._Store.Entity = value
				' Object.Equals(value, Nothing) is false only for a non-null value. Assigning
				' Nothing links nothing new.
				If (Object.Equals(value, Nothing) = false) Then
					value.Customer = Me
				End If
				Me.SendPropertyChanged("Store")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Customer_SalesOrderHeader", Storage:="_SalesOrderHeaders", ThisKey:="Id", OtherKey:="CustomerID")>  _
	Public Property SalesOrderHeaders() As EntitySet(Of SalesOrderHeader)
		Get
			Return Me._SalesOrderHeaders
		End Get
		Set(value As EntitySet(Of SalesOrderHeader))
			Me._SalesOrderHeaders.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Customer_CustomerAddress", Storage:="_CustomerAddresses", ThisKey:="Id", OtherKey:="CustomerID")>  _
	Public Property CustomerAddresses() As EntitySet(Of CustomerAddress)
		Get
			Return Me._CustomerAddresses
		End Get
		Set(value As EntitySet(Of CustomerAddress))
			Me._CustomerAddresses.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Same one-to-one pattern as Store, with the Individual row holding CustomerID.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Customer_Individual", Storage:="_Individual", ThisKey:="Id", OtherKey:="CustomerID", IsForeignKey:=false, IsUnique:=true)>  _
	Public Property Individual() As Individual
		Get
			Return Me._Individual.Entity
		End Get
		Set(value As Individual)
			Dim previousValue As Individual = Me._Individual.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Individual.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Individual.Entity = Nothing
					previousValue.Customer = Nothing
				End If
				Me._Individual.Entity = value
				If (Object.Equals(value, Nothing) = false) Then
					value.Customer = Me
				End If
				Me.SendPropertyChanged("Individual")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Foreign key on this side: TerritoryID follows the assigned territory, and the customer moves
	''' between the territories' Customers collections.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesTerritory_Customer", Storage:="_SalesTerritory", ThisKey:="TerritoryID", OtherKey:="TerritoryID", IsForeignKey:=true)>  _
	Public Property SalesTerritory() As SalesTerritory
		Get
			Return Me._SalesTerritory.Entity
		End Get
		Set(value As SalesTerritory)
			Dim previousValue As SalesTerritory = Me._SalesTerritory.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._SalesTerritory.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._SalesTerritory.Entity = Nothing
					previousValue.Customers.Remove(Me)
				End If
				Me._SalesTerritory.Entity = value
				If (Not (value) Is Nothing) Then
					value.Customers.Add(Me)
					' The key is copied into the backing field to bypass the TerritoryID guard.
					' For example, a territory with TerritoryID 4 gives _TerritoryID a value of 4.
					Me._TerritoryID = New System.Nullable(Of Integer)(value.TerritoryID)
				Else
					' Detaching sets the key to an empty Nullable, so the nullable column records
					' that the customer has no territory.
					Me._TerritoryID = CType(Nothing,System.Nullable(Of Integer))
				End If
				Me.SendPropertyChanged("SalesTerritory")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Raised only when a PropertyChanging handler is attached, always with the shared empty-name
	''' args.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging() 
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Raised only when a PropertyChanged handler is attached, with the changed property's name.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Called by the orders EntitySet on add. It signals this customer's change, then points the
	''' order's Customer here.
	''' </summary>
	Private Sub attach_SalesOrderHeaders(ByVal entity As SalesOrderHeader) 
		Me.SendPropertyChanging
		entity.Customer = Me
	End Sub
	
	''' <summary>
	''' Called on removal from the orders set. It clears the order's Customer reference.
	''' </summary>
	Private Sub detach_SalesOrderHeaders(ByVal entity As SalesOrderHeader) 
		Me.SendPropertyChanging
		entity.Customer = Nothing
	End Sub
	
	''' <summary>
	''' Called by the addresses EntitySet on add. It links the CustomerAddress back to this
	''' customer.
	''' </summary>
	Private Sub attach_CustomerAddresses(ByVal entity As CustomerAddress) 
		Me.SendPropertyChanging
		entity.Customer = Me
	End Sub
	
	''' <summary>
	''' Called on removal from the addresses set. It clears the CustomerAddress's Customer
	''' reference.
	''' </summary>
	Private Sub detach_CustomerAddresses(ByVal entity As CustomerAddress) 
		Me.SendPropertyChanging
		entity.Customer = Nothing
	End Sub
End Class
