Option Strict On
Option Explicit On

''' <summary>
''' Maps one row of Sales.CreditCard, keyed by the database-generated Id. Every scalar setter does
''' nothing when the value is unchanged. Otherwise it raises PropertyChanging before the field is
''' written and PropertyChanged after, so listeners can read the old value first.
''' </summary>
<Global.System.ComponentModel.DescriptionAttribute("Sales.CreditCard: Customer credit card information." & vbCrLf & "Indexes:" & vbCrLf & "PK_CreditCard_CreditCardID (C"& _ 
"reditCardID); " & vbCrLf & "AK_CreditCard_CardNumber (CardNumber)"),  _
 Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.CreditCard")>  _
Public Class CreditCard
	Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance with an empty property name serves every change on every card, so
	''' PropertyChanging listeners learn only that this card is about to change, not which member.
	''' </summary>
	Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _Id As Integer
	
	Private _CardType As String
	
	Private _CardNumber As String
	
	Private _ExpMonth As Byte
	
	Private _ExpYear As Short
	
	Private _ModifiedDate As Date
	
	''' <summary>
	''' Holds the link rows whose CreditCardID equals this card's Id, per the association on
	''' ContactCreditCards.
	''' </summary>
	Private _ContactCreditCards As Global.System.Data.Linq.EntitySet(Of ContactCreditCard)
	
	Private _SalesOrderHeaders As Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)
	
	Public Sub New()
		MyBase.New
		' The callbacks run whenever an item enters or leaves a set. They set or clear that item's
		' CreditCard so both sides of the relation agree.
		Me._ContactCreditCards = New Global.System.Data.Linq.EntitySet(Of ContactCreditCard)(AddressOf Me.attach_ContactCreditCards, AddressOf Me.detach_ContactCreditCards)
		Me._SalesOrderHeaders = New Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)(AddressOf Me.attach_SalesOrderHeaders, AddressOf Me.detach_SalesOrderHeaders)
	End Sub
	
	''' <summary>
	''' Identity column: the database assigns the number on insert and AutoSync.OnInsert copies
	''' it back. A new card reads 0 until changes are submitted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="CreditCardID", Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Sales.CreditCard.CreditCardID: Primary key for CreditCard records." & vbCrLf & "PK_CreditCard_Credi"& _ 
	"tCardID (CreditCardID)")>  _
	Public Property Id() As Integer
		Get
			Return Me._Id
		End Get
		Set
			' Plain = on Integer is enough here because the type cannot be Nothing, unlike the
			' Nullable columns in WorkOrderRouting, which need Equals.
			If ((Me._Id = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Id = value
				Me.SendPropertyChanged("Id")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CardType", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
	 Global.System.ComponentModel.DescriptionAttribute("Sales.CreditCard.CardType: Credit card name.")>  _
	Public Property CardType() As String
		Get
			Return Me._CardType
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side and compares ordinally, case
			' included. Changing "visa" to "Visa" counts as a change and raises both events.
			If (String.Equals(Me._CardType, value) = false) Then
				Me.SendPropertyChanging
				Me._CardType = value
				Me.SendPropertyChanged("CardType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CardNumber", DbType:="nvarchar(25) NOT NULL", CanBeNull:=false),  _
	 Global.System.ComponentModel.DescriptionAttribute("Sales.CreditCard.CardNumber: Credit card number." & vbCrLf & "AK_CreditCard_CardNumber (CardNumber"& _ 
	")")>  _
	Public Property CardNumber() As String
		Get
			Return Me._CardNumber
		End Get
		Set
			' No length check is made here. A 30-character number is stored in the field as is,
			' even though the column is declared nvarchar(25).
			If (String.Equals(Me._CardNumber, value) = false) Then
				Me.SendPropertyChanging
				Me._CardNumber = value
				Me.SendPropertyChanged("CardNumber")
			End If
		End Set
	End Property
	
	''' <summary>
	''' tinyint NOT NULL matches Byte, so any value from 0 to 255 is accepted. The setter checks
	''' only whether the value changed.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExpMonth", DbType:="tinyint NOT NULL"),  _
	 Global.System.ComponentModel.DescriptionAttribute("Sales.CreditCard.ExpMonth: Credit card expiration month.")>  _
	Public Property ExpMonth() As Byte
		Get
			Return Me._ExpMonth
		End Get
		Set
			' Byte already limits the value to 0 through 255, so 13 or 0 pass unchecked as a
			' month.
			If ((Me._ExpMonth = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ExpMonth = value
				Me.SendPropertyChanged("ExpMonth")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExpYear", DbType:="smallint NOT NULL"),  _
	 Global.System.ComponentModel.DescriptionAttribute("Sales.CreditCard.ExpYear: Credit card expiration year.")>  _
	Public Property ExpYear() As Short
		Get
			Return Me._ExpYear
		End Get
		Set
			' Short spans -32768 to 32767, and any of those values is stored without a range
			' check.
			If ((Me._ExpYear = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ExpYear = value
				Me.SendPropertyChanged("ExpYear")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The database sets this column, and AutoSync.Always reads it back after each insert and
	''' update. A value assigned here is replaced once changes are submitted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Sales.CreditCard.ModifiedDate: Date and time the record was last updated.")>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CreditCard_ContactCreditCard", Storage:="_ContactCreditCards", ThisKey:="Id", OtherKey:="CreditCardID")>  _
	Public Property ContactCreditCards() As Global.System.Data.Linq.EntitySet(Of ContactCreditCard)
		Get
			Return Me._ContactCreditCards
		End Get
		Set
			' Assign replaces the contents of the existing set, not the set object itself, so the
			' attach and detach callbacks run for each item added or removed.
			Me._ContactCreditCards.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Sales orders are matched by their CreditCardID against this card's Id.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CreditCard_SalesOrderHeader", Storage:="_SalesOrderHeaders", ThisKey:="Id", OtherKey:="CreditCardID")>  _
	Public Property SalesOrderHeaders() As Global.System.Data.Linq.EntitySet(Of SalesOrderHeader)
		Get
			Return Me._SalesOrderHeaders
		End Get
		Set
			Me._SalesOrderHeaders.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the hidden delegate field Visual Basic creates for the event.
		' It stays Nothing while no handler is attached.
		If ((Not (Me.PropertyChangingEvent) Is Nothing) _
					= true) Then
			' Always the shared empty-name args, so no per-change allocation is made.
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing) _
					= true) Then
			' A new args object is built per call so it carries the property name, unlike the
			' shared one used for PropertyChanging.
			RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Adding a link row to this card's set points its CreditCard back at this card, and
	''' removing it clears that reference. Sales orders below work the same way.
	''' </summary>
	Private Sub attach_ContactCreditCards(ByVal entity As ContactCreditCard)
		' The card raises PropertyChanging too, since adding a child changes this card's
		' collection.
		Me.SendPropertyChanging
		entity.CreditCard = Me
	End Sub
	
	Private Sub detach_ContactCreditCards(ByVal entity As ContactCreditCard)
		Me.SendPropertyChanging
		' Clears the child's reference when it leaves the set, so it no longer points at this
		' card.
		entity.CreditCard = Nothing
	End Sub
	
	Private Sub attach_SalesOrderHeaders(ByVal entity As SalesOrderHeader)
		Me.SendPropertyChanging
		' Runs when an order is added to SalesOrderHeaders. It links the order to this card.
		entity.CreditCard = Me
	End Sub
	
	Private Sub detach_SalesOrderHeaders(ByVal entity As SalesOrderHeader)
		Me.SendPropertyChanging
		' Runs when an order is removed from SalesOrderHeaders. It leaves the order with no card.
		entity.CreditCard = Nothing
	End Sub
End Class
