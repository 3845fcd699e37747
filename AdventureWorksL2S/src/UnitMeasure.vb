' Maps rows of Production.UnitMeasure to objects that notify listeners before and after a column
' value changes, and that own four child collections. Each column setter ignores an equal value.
' Otherwise it raises PropertyChanging, writes the field, then raises PropertyChanged with the
' property name. The constructor gives every child set a pair of callbacks, so adding or removing
' a child signals a change here and then sets or clears that child's reference back to this unit.
' Products are linked twice, once by their size unit code and once by their weight unit code, and
' each link has its own set.
Option Strict On
Option Explicit On



<System.Data.Linq.Mapping.TableAttribute(Name:="Production.UnitMeasure"),  _
 System.ComponentModel.DescriptionAttribute("Production.UnitMeasure: Unit of measure lookup table."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_UnitMeasure_UnitMeasureCode (UnitMeasureCode); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_UnitMeasure_Name (Name)")>  _
Public Class UnitMeasure
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Primary key, mapped to the UnitMeasureCode column as nchar(3); all four associations match
	''' their children's key columns against this value.
	''' </summary>
	Private _Code As String
	
	Private _Name As String
	
	Private _ModifiedDate As Date
	
	Private _ProductVendors As System.Data.Linq.EntitySet(Of ProductVendor)
	
	Private _BillOfMaterials As System.Data.Linq.EntitySet(Of BillOfMaterial)
	
	''' <summary>
	''' A product lands here when its SizeUnitMeasureCode equals Code, and in the next set when its
	''' WeightUnitMeasureCode does, so one product can sit in both.
	''' </summary>
	Private _ProductsBySizeUnitMeasureCode As System.Data.Linq.EntitySet(Of Product)
	
	Private _ProductsByWeightUnitMeasureCode As System.Data.Linq.EntitySet(Of Product)
	
	''' <summary>
	''' Creating the sets here means the collection properties never return Nothing on a new
	''' instance, and each set carries this instance's attach and detach callbacks.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._ProductVendors = New System.Data.Linq.EntitySet(Of ProductVendor)(AddressOf Me.attach_ProductVendors, AddressOf Me.detach_ProductVendors)
		Me._BillOfMaterials = New System.Data.Linq.EntitySet(Of BillOfMaterial)(AddressOf Me.attach_BillOfMaterials, AddressOf Me.detach_BillOfMaterials)
		Me._ProductsBySizeUnitMeasureCode = New System.Data.Linq.EntitySet(Of Product)(AddressOf Me.attach_ProductsBySizeUnitMeasureCode, AddressOf Me.detach_ProductsBySizeUnitMeasureCode)
		Me._ProductsByWeightUnitMeasureCode = New System.Data.Linq.EntitySet(Of Product)(AddressOf Me.attach_ProductsByWeightUnitMeasureCode, AddressOf Me.detach_ProductsByWeightUnitMeasureCode)
	End Sub
	
	<System.Data.Linq.Mapping.ColumnAttribute(Name:="UnitMeasureCode", Storage:="_Code", DbType:="nchar(3) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true),  _
	 System.ComponentModel.DescriptionAttribute("Production.UnitMeasure.UnitMeasureCode: Primary key."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_UnitMeasure_UnitMeasureCode (UnitMeasureCode)")>  _
	Public Property Code() As String
		Get
			Return Me._Code
		End Get
		Set
			' String.Equals is ordinal and accepts Nothing on either side: assigning "KG" over
			' "KG", or Nothing over Nothing, raises no events, while "kg" over "KG" raises both.
			If (String.Equals(Me._Code, value) = false) Then
				' Raised before the write so a listener such as the LINQ to SQL change tracker can
				' capture the entity as it was.
				Me.SendPropertyChanging
				Me._Code = value
				Me.SendPropertyChanged("Code")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
	 System.ComponentModel.DescriptionAttribute("Production.UnitMeasure.Name: Unit of measure description."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_UnitMeasure_Name (Name)")>  _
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
	''' Marked database-generated with AutoSync.Always, so LINQ to SQL reads the value back after
	''' every insert and update, replacing whatever was assigned here.
	''' </summary>
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
	 System.ComponentModel.DescriptionAttribute("Production.UnitMeasure.ModifiedDate: Date and time the record was last updated.")>  _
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
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="UnitMeasure_ProductVendor", Storage:="_ProductVendors", ThisKey:="Code", OtherKey:="UnitMeasureCode")>  _
	Public Property ProductVendors() As System.Data.Linq.EntitySet(Of ProductVendor)
		Get
			Return Me._ProductVendors
		End Get
		Set
			' Assign refills the existing set instead of replacing the field, so the callbacks
			' bound in the constructor keep handling the new items.
			Me._ProductVendors.Assign(value)
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="UnitMeasure_BillOfMaterial", Storage:="_BillOfMaterials", ThisKey:="Code", OtherKey:="UnitMeasureCode")>  _
	Public Property BillOfMaterials() As System.Data.Linq.EntitySet(Of BillOfMaterial)
		Get
			Return Me._BillOfMaterials
		End Get
		Set
			Me._BillOfMaterials.Assign(value)
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="UnitMeasure_Product", Storage:="_ProductsBySizeUnitMeasureCode", ThisKey:="Code", OtherKey:="SizeUnitMeasureCode")>  _
	Public Property ProductsBySizeUnitMeasureCode() As System.Data.Linq.EntitySet(Of Product)
		Get
			Return Me._ProductsBySizeUnitMeasureCode
		End Get
		Set
			Me._ProductsBySizeUnitMeasureCode.Assign(value)
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="UnitMeasure_Product1", Storage:="_ProductsByWeightUnitMeasureCode", ThisKey:="Code", OtherKey:="WeightUnitMeasureCode")>  _
	Public Property ProductsByWeightUnitMeasureCode() As System.Data.Linq.EntitySet(Of Product)
		Get
			Return Me._ProductsByWeightUnitMeasureCode
		End Get
		Set
			Me._ProductsByWeightUnitMeasureCode.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' One shared args object with an empty property name serves every PropertyChanging raise, so
	''' nothing is allocated per change, but listeners cannot tell which property is changing.
	''' </summary>
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Fresh args on each call carry the property name the setter passes, such as "Name".
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Runs as a ProductVendor enters the set: this unit signals a pending change, then the child's
	''' UnitMeasure is pointed here so both ends of the link agree.
	''' </summary>
	Private Sub attach_ProductVendors(ByVal entity As ProductVendor)
		Me.SendPropertyChanging
		entity.UnitMeasure = Me
	End Sub
	
	''' <summary>
	''' Runs as the child leaves the set, and clears its UnitMeasure after the same signal.
	''' </summary>
	Private Sub detach_ProductVendors(ByVal entity As ProductVendor)
		Me.SendPropertyChanging
		entity.UnitMeasure = Nothing
	End Sub
	
	Private Sub attach_BillOfMaterials(ByVal entity As BillOfMaterial)
		Me.SendPropertyChanging
		entity.UnitMeasure = Me
	End Sub
	
	Private Sub detach_BillOfMaterials(ByVal entity As BillOfMaterial)
		Me.SendPropertyChanging
		entity.UnitMeasure = Nothing
	End Sub
	
	''' <summary>
	''' Each Product callback touches only its own reference (size here, weight below), so changing
	''' one set never alters the other link.
	''' </summary>
	Private Sub attach_ProductsBySizeUnitMeasureCode(ByVal entity As Product)
		Me.SendPropertyChanging
		entity.UnitMeasureBySizeUnitMeasureCode = Me
	End Sub
	
	Private Sub detach_ProductsBySizeUnitMeasureCode(ByVal entity As Product)
		Me.SendPropertyChanging
		entity.UnitMeasureBySizeUnitMeasureCode = Nothing
	End Sub
	
	Private Sub attach_ProductsByWeightUnitMeasureCode(ByVal entity As Product)
		Me.SendPropertyChanging
		entity.UnitMeasureByWeightUnitMeasureCode = Me
	End Sub
	
	Private Sub detach_ProductsByWeightUnitMeasureCode(ByVal entity As Product)
		Me.SendPropertyChanging
		entity.UnitMeasureByWeightUnitMeasureCode = Nothing
	End Sub
End Class
