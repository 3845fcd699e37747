' Maps one row of the Sales.ContactCreditCard link table for LINQ to SQL, pairing a contact with a
' credit card through a two-column primary key. The scalar key properties and the Contact and
' CreditCard association properties keep each other consistent. Setting an association copies the
' related entity's Id into the key field and moves this row between the old and new entities'
' ContactCreditCards collections. Each setter that changes a value raises PropertyChanging before
' the write and PropertyChanged after it, so change tracking can see edits. Key setters refuse
' changes once the matching reference holds a value.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Collections.Generic
Imports System.ComponentModel

<Table(Name:="Sales.ContactCreditCard"), _
Description("Sales.ContactCreditCard: Cross-reference table mapping customers in the Contact table to their credit card information in the CreditCard table. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
			"Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
			"PK_ContactCreditCard_ContactID_CreditCardID (ContactID, CreditCardID)")> _
Public Class ContactCreditCard
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

	''' <summary>
	''' One shared instance with an empty name serves every PropertyChanging raise, so handlers
	''' learn that something will change but not which property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ContactID As Integer
	
	Private _CreditCardID As Integer
	
	Private _ModifiedDate As DateTime
	
	Private _Contact As EntityRef(Of Contact)
	
	Private _CreditCard As EntityRef(Of CreditCard)
	
	Public Sub New()
		MyBase.New
		' Resetting the EntityRef to its default leaves it with no loaded or assigned value, so
		' the key setters accept new IDs until an association is set or loaded.
		Me._Contact = CType(Nothing,EntityRef(Of Contact))
		Me._CreditCard = CType(Nothing,EntityRef(Of CreditCard))
	End Sub
	
	<Column(Storage:="_ContactID", DbType:="int NOT NULL", IsPrimaryKey:=true), _
	Description("Sales.ContactCreditCard.ContactID: Customer identification number. Foreign key to Contact.ContactID." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
				"PK_ContactCreditCard_ContactID_CreditCardID (ContactID, CreditCardID)")> _
	Public Property ContactID() As Integer
		Get
			Return Me._ContactID
		End Get
		Set
			' Assigning the value already held is a no-op and raises no events.
			If ((Me._ContactID = value)  _
						= false) Then
				' Once a Contact entity is attached, the ID must follow it, so changing the number
				' alone throws; change the Contact property instead.
				If Me._Contact.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._ContactID = value
				Me.SendPropertyChanged("ContactID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_CreditCardID", DbType:="int NOT NULL", IsPrimaryKey:=true), _
	Description("Sales.ContactCreditCard.CreditCardID: Credit card identification number. Foreign key to CreditCard.CreditCardID." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
				"PK_ContactCreditCard_ContactID_CreditCardID (ContactID, CreditCardID)")> _
	Public Property CreditCardID() As Integer
		Get
			Return Me._CreditCardID
		End Get
		Set
			If ((Me._CreditCardID = value)  _
						= false) Then
				' Same rule as ContactID: once a CreditCard entity is attached, change the card
				' through the CreditCard property.
				If Me._CreditCard.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._CreditCardID = value
				Me.SendPropertyChanged("CreditCardID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The database supplies this value, and AutoSync Always reads it back after each insert and
	''' update, replacing anything set here.
	''' </summary>
	<Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), _
	Description("Sales.ContactCreditCard.ModifiedDate: Date and time the record was last updated.")> _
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
	
	<Association(Name:="Contact_ContactCreditCard", Storage:="_Contact", ThisKey:="ContactID", OtherKey:="Id", IsForeignKey:=true)> _
	Public Property Contact() As Contact
		Get
			Return Me._Contact.Entity
		End Get
		Set
			Dim previousValue As Contact = Me._Contact.Entity
			' The setter also runs when the reference was never loaded or assigned, so assigning
			' Nothing to a new row still records the assignment and zeroes ContactID.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Contact.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					' The reference is cleared before the row leaves the old contact's collection,
					' so the row never stays listed under a contact it no longer points to.
					Me._Contact.Entity = Nothing
					previousValue.ContactCreditCards.Remove(Me)
				End If
				Me._Contact.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.ContactCreditCards.Add(Me)
					' The field is written directly because the ContactID setter would throw now
					' that the reference has a value; a Contact with Id 42 gives ContactID 42.
					Me._ContactID = value.Id
				Else
					' A Nothing contact leaves ContactID at the Integer default of 0.
					Me._ContactID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Contact")
			End If
		End Set
	End Property
	
	<Association(Name:="CreditCard_ContactCreditCard", Storage:="_CreditCard", ThisKey:="CreditCardID", OtherKey:="Id", IsForeignKey:=true)> _
	Public Property CreditCard() As CreditCard
		Get
			Return Me._CreditCard.Entity
		End Get
		Set
			Dim previousValue As CreditCard = Me._CreditCard.Entity
			' Mirrors the Contact setter, keeping CreditCardID and the card's ContactCreditCards
			' collection in step with the assigned card.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._CreditCard.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._CreditCard.Entity = Nothing
					previousValue.ContactCreditCards.Remove(Me)
				End If
				Me._CreditCard.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.ContactCreditCards.Add(Me)
					Me._CreditCardID = value.Id
				Else
					Me._CreditCardID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("CreditCard")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler _
		Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
		Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging() 
		' PropertyChangingEvent is the backing delegate of the event, and raising is skipped when
		' no handler is attached.
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			' Unlike the changing notice, each changed notice gets new arguments carrying the
			' property name.
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
