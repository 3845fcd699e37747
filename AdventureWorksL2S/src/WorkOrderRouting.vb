' Maps one row of the Production.WorkOrderRouting table to an object for LINQ to SQL, with
' WorkOrderID, ProductID and OperationSequence together forming the primary key. Each column
' property skips unchanged values and otherwise raises PropertyChanging, stores the field, then
' raises PropertyChanged with its name, which lets a change tracker see edits. The Location and
' WorkOrder associations keep their object references and the LocationID and WorkOrderID fields in
' step. Once either reference is loaded or assigned, setting the matching ID property directly
' throws, so changes must go through the association property.
Option Strict On
Option Explicit On

<Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting: Work order details." & vbCrLf & "Indexes:" & vbCrLf & "PK_WorkOrderRouting_WorkOrderID_ProductID_Oper"& _ 
"ationSequence (WorkOrderID, ProductID, OperationSequence); " & vbCrLf & "IX_WorkOrderRouting_ProductID (ProductID)"),  _
 Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.WorkOrderRouting")>  _
Public Class WorkOrderRouting
	Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Created once and shared by every instance and every property, so raising PropertyChanging
	''' allocates nothing; listeners are not told which property is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' With _ProductID and _OperationSequence, holds the three-part primary key; WorkOrderID is
	''' also the foreign key kept in step with _WorkOrder.
	''' </summary>
	Private _WorkOrderID As Integer
	
	Private _ProductID As Integer
	
	Private _OperationSequence As Short
	
	Private _LocationID As Short
	
	Private _ScheduledStartDate As Date
	
	Private _ScheduledEndDate As Date
	
	''' <summary>
	''' Nullable fields back the columns declared without NOT NULL; Nothing here maps to a database
	''' NULL.
	''' </summary>
	Private _ActualStartDate As Global.System.Nullable(Of Date)
	
	Private _ActualEndDate As Global.System.Nullable(Of Date)
	
	Private _ActualResourceHrs As Global.System.Nullable(Of Decimal)
	
	Private _PlannedCost As Decimal
	
	Private _ActualCost As Global.System.Nullable(Of Decimal)
	
	Private _ModifiedDate As Date
	
	''' <summary>
	''' Holds the related Location. Its HasLoadedOrAssignedValue flag decides whether LocationID may
	''' still be set on its own.
	''' </summary>
	Private _Location As Global.System.Data.Linq.EntityRef(Of Location)
	
	Private _WorkOrder As Global.System.Data.Linq.EntityRef(Of WorkOrder)
	
	Public Sub New()
		MyBase.New
		' Nothing converted to the EntityRef structure gives its default, an empty reference with
		' nothing loaded or assigned, so both ID setters are open until an association is set or
		' loaded.
		Me._Location = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Location))
		Me._WorkOrder = CType(Nothing,Global.System.Data.Linq.EntityRef(Of WorkOrder))
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkOrderID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.WorkOrderID: Primary key. Foreign key to WorkOrder.WorkOrderID."& _ 
	vbCrLf & "PK_WorkOrderRouting_WorkOrderID_ProductID_OperationSequence (WorkOrderID, Pr"& _ 
	"oductID, OperationSequence)")>  _
	Public Property WorkOrderID() As Integer
		Get
			Return Me._WorkOrderID
		End Get
		Set
			' Equal values return at once, so setting a property to its current value raises no
			' events.
			If ((Me._WorkOrderID = value)  _
						= false) Then
				' When a WorkOrder object is attached, the ID must come from it. Changing only the
				' number would leave the two disagreeing, so this throws; assign WorkOrder
				' instead.
				If Me._WorkOrder.HasLoadedOrAssignedValue Then
					Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._WorkOrderID = value
				Me.SendPropertyChanged("WorkOrderID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.ProductID: Primary key. Foreign key to Product.ProductID." & vbCrLf & "PK_Wo"& _ 
	"rkOrderRouting_WorkOrderID_ProductID_OperationSequence (WorkOrderID, ProductID"& _ 
	", OperationSequence); " & vbCrLf & "IX_WorkOrderRouting_ProductID (ProductID)")>  _
	Public Property ProductID() As Integer
		Get
			Return Me._ProductID
		End Get
		Set
			' ProductID has no association in this class, so unlike WorkOrderID and LocationID it
			' needs no reference guard.
			If ((Me._ProductID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ProductID = value
				Me.SendPropertyChanged("ProductID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The smallint column maps to Short, so sequence values range from -32768 to 32767.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OperationSequence", DbType:="smallint NOT NULL", IsPrimaryKey:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.OperationSequence: Primary key. Indicates the manufacturing "& _ 
	"process sequence." & vbCrLf & "PK_WorkOrderRouting_WorkOrderID_ProductID_OperationSequence "& _ 
	"(WorkOrderID, ProductID, OperationSequence)")>  _
	Public Property OperationSequence() As Short
		Get
			Return Me._OperationSequence
		End Get
		Set
			If ((Me._OperationSequence = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._OperationSequence = value
				Me.SendPropertyChanged("OperationSequence")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationID", DbType:="smallint NOT NULL"),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.LocationID: Manufacturing location where the part is process"& _ 
	"ed. Foreign key to Location.LocationID.")>  _
	Public Property LocationID() As Short
		Get
			Return Me._LocationID
		End Get
		Set
			If ((Me._LocationID = value)  _
						= false) Then
				' Same rule as WorkOrderID: once a Location is attached, LocationID can change
				' only by assigning Location.
				If Me._Location.HasLoadedOrAssignedValue Then
					Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._LocationID = value
				Me.SendPropertyChanged("LocationID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ScheduledStartDate", DbType:="datetime NOT NULL"),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.ScheduledStartDate: Planned manufacturing start date.")>  _
	Public Property ScheduledStartDate() As Date
		Get
			Return Me._ScheduledStartDate
		End Get
		Set
			If ((Me._ScheduledStartDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ScheduledStartDate = value
				Me.SendPropertyChanged("ScheduledStartDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ScheduledEndDate", DbType:="datetime NOT NULL"),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.ScheduledEndDate: Planned manufacturing end date.")>  _
	Public Property ScheduledEndDate() As Date
		Get
			Return Me._ScheduledEndDate
		End Get
		Set
			If ((Me._ScheduledEndDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ScheduledEndDate = value
				Me.SendPropertyChanged("ScheduledEndDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ActualStartDate", DbType:="datetime"),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.ActualStartDate: Actual start date.")>  _
	Public Property ActualStartDate() As Global.System.Nullable(Of Date)
		Get
			Return Me._ActualStartDate
		End Get
		Set
			' Nullable values are compared with Equals rather than =, because = returns Nothing
			' when either side is Nothing. Equals treats two Nothings as equal and Nothing against
			' a date as different, so clearing a set date still raises both events.
			If (Me._ActualStartDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ActualStartDate = value
				Me.SendPropertyChanged("ActualStartDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ActualEndDate", DbType:="datetime"),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.ActualEndDate: Actual end date.")>  _
	Public Property ActualEndDate() As Global.System.Nullable(Of Date)
		Get
			Return Me._ActualEndDate
		End Get
		Set
			If (Me._ActualEndDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ActualEndDate = value
				Me.SendPropertyChanged("ActualEndDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' decimal(9,4) keeps four places after the point, so a value such as 12.5 is stored as
	''' 12.5000.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ActualResourceHrs", DbType:="decimal(9,4)"),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.ActualResourceHrs: Number of manufacturing hours used.")>  _
	Public Property ActualResourceHrs() As Global.System.Nullable(Of Decimal)
		Get
			Return Me._ActualResourceHrs
		End Get
		Set
			If (Me._ActualResourceHrs.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ActualResourceHrs = value
				Me.SendPropertyChanged("ActualResourceHrs")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PlannedCost", DbType:="money NOT NULL"),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.PlannedCost: Estimated manufacturing cost.")>  _
	Public Property PlannedCost() As Decimal
		Get
			Return Me._PlannedCost
		End Get
		Set
			If ((Me._PlannedCost = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._PlannedCost = value
				Me.SendPropertyChanged("PlannedCost")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ActualCost", DbType:="money"),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.ActualCost: Actual manufacturing cost.")>  _
	Public Property ActualCost() As Global.System.Nullable(Of Decimal)
		Get
			Return Me._ActualCost
		End Get
		Set
			If (Me._ActualCost.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ActualCost = value
				Me.SendPropertyChanged("ActualCost")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Marked as database-generated with AutoSync Always, so after each insert or update the value
	''' the database holds is read back into this field, replacing anything set here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.WorkOrderRouting.ModifiedDate: Date and time the record was last updated.")>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Location_WorkOrderRouting", Storage:="_Location", ThisKey:="LocationID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property Location() As Location
		Get
			Return Me._Location.Entity
		End Get
		Set
			' The second test lets the body run even when the values match but nothing has been
			' loaded or assigned yet. Assigning Nothing at that point therefore still marks the
			' reference as assigned.
			Dim previousValue As Location = Me._Location.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Location.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					' The reference is cleared before this row is removed from the old Location's
					' list, so the old link is gone by the time the collection changes.
					Me._Location.Entity = Nothing
					previousValue.WorkOrderRoutings.Remove(Me)
				End If
				Me._Location.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.WorkOrderRoutings.Add(Me)
					' The field is written directly rather than through LocationID, whose guard
					' would throw now that the reference is assigned. The new key follows the
					' attached object.
					Me._LocationID = value.Id
				Else
					' A detached Location leaves LocationID at 0, not at the old key.
					Me._LocationID = CType(0,Short)
				End If
				Me.SendPropertyChanged("Location")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkOrder_WorkOrderRouting", Storage:="_WorkOrder", ThisKey:="WorkOrderID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property WorkOrder() As WorkOrder
		Get
			Return Me._WorkOrder.Entity
		End Get
		Set
			' Uses the same steps as Location: detach from the previous WorkOrder's list, attach
			' to the new one, then copy its Id into the foreign key field.
			Dim previousValue As WorkOrder = Me._WorkOrder.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._WorkOrder.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._WorkOrder.Entity = Nothing
					previousValue.WorkOrderRoutings.Remove(Me)
				End If
				Me._WorkOrder.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.WorkOrderRoutings.Add(Me)
					' For example, assigning a WorkOrder whose Id is 42 sets _WorkOrderID to 42
					' without passing the WorkOrderID setter. That setter would throw, because the
					' reference is now assigned.
					Me._WorkOrderID = value.Id
				Else
					Me._WorkOrderID = CType(0,Integer)
				End If
				Me.SendPropertyChanged("WorkOrder")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the delegate field Visual Basic creates for the event. The
		' check skips raising when nothing is subscribed.
		If ((Not (Me.PropertyChangingEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		' Unlike the changing event, each call creates new event arguments that carry the property
		' name, so listeners learn which value changed.
		If ((Not (Me.PropertyChangedEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
