Option Strict Off
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductModelProductDescriptionCulture"),  _
 Global.System.ComponentModel.DescriptionAttribute("Production.ProductModelProductDescriptionCulture: Cross-reference table mapping produc"& _ 
 "t descriptions and the language the description is written in."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductModelPro"& _ 
 "ductDescriptionCulture_ProductModelID_ProductDescriptionID_CultureID (ProductMo"& _ 
 "delID, ProductDescriptionID, CultureID)")>  _
Partial Public Class ProductModelProductDescriptionCulture
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ProductModelID As Integer
	
	Private _ProductDescriptionID As Integer
	
	Private _CultureID As String
	
	Private _ModifiedDate As Date
	
	Private _ProductDescription As EntityRef(Of ProductDescription)
	
	Private _Culture As EntityRef(Of Culture)
	
	Private _ProductModel As EntityRef(Of ProductModel)
	
	#Region "Extensibility Method Definitions"
	Partial Private Sub OnLoaded()
	End Sub
	Partial Private Sub OnValidate(action As System.Data.Linq.ChangeAction)
	End Sub
	Partial Private Sub OnCreated()
	End Sub
	Partial Private Sub OnProductModelIDChanging(value As Integer)
	End Sub
	Partial Private Sub OnProductModelIDChanged()
	End Sub
	Partial Private Sub OnProductDescriptionIDChanging(value As Integer)
	End Sub
	Partial Private Sub OnProductDescriptionIDChanged()
	End Sub
	Partial Private Sub OnCultureIDChanging(value As String)
	End Sub
	Partial Private Sub OnCultureIDChanged()
	End Sub
	Partial Private Sub OnModifiedDateChanging(value As Date)
	End Sub
	Partial Private Sub OnModifiedDateChanged()
	End Sub
	#End Region
	
	Public Sub New()
		MyBase.New
		Me._ProductDescription = New EntityRef(Of ProductDescription)()
		Me._Culture = New EntityRef(Of Culture)()
		Me._ProductModel = New EntityRef(Of ProductModel)()
		Me.OnCreated
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductModelID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.ProductModelProductDescriptionCulture.ProductModelID: Primary key. Foreign"& _ 
	 " key to ProductModel.ProductModelID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductModelProductDescriptionCulture_ProductModelID_ProductDescriptionID_Cultu"& _ 
	 "reID (ProductModelID, ProductDescriptionID, CultureID)")>  _
	Public Property ProductModelID() As Integer
		Get
			Return Me._ProductModelID
		End Get
		Set
			If ((Me._ProductModelID = value)  _
						= false) Then
				If Me._ProductModel.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.OnProductModelIDChanging(value)
				Me.SendPropertyChanging
				Me._ProductModelID = value
				Me.SendPropertyChanged("ProductModelID")
				Me.OnProductModelIDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductDescriptionID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.ProductModelProductDescriptionCulture.ProductDescriptionID: Primary key. F"& _ 
	 "oreign key to ProductDescription.ProductDescriptionID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductModelProductDescriptionCulture_ProductModelI"& _ 
	 "D_ProductDescriptionID_CultureID (ProductModelID, ProductDescriptionID, Cultu"& _ 
	 "reID)")>  _
	Public Property ProductDescriptionID() As Integer
		Get
			Return Me._ProductDescriptionID
		End Get
		Set
			If ((Me._ProductDescriptionID = value)  _
						= false) Then
				If Me._ProductDescription.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.OnProductDescriptionIDChanging(value)
				Me.SendPropertyChanging
				Me._ProductDescriptionID = value
				Me.SendPropertyChanged("ProductDescriptionID")
				Me.OnProductDescriptionIDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CultureID", DbType:="nchar(6) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.ProductModelProductDescriptionCulture.CultureID: Culture identification nu"& _ 
	 "mber. Foreign key to Culture.CultureID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductModelProductDescriptionCulture_ProductModelID_ProductDe"& _ 
	 "scriptionID_CultureID (ProductModelID, ProductDescriptionID, CultureID)")>  _
	Public Property CultureID() As String
		Get
			Return Me._CultureID
		End Get
		Set
			If (String.Equals(Me._CultureID, value) = false) Then
				If Me._Culture.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.OnCultureIDChanging(value)
				Me.SendPropertyChanging
				Me._CultureID = value
				Me.SendPropertyChanged("CultureID")
				Me.OnCultureIDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.ProductModelProductDescriptionCulture.ModifiedDate: Date and time the rec"& _ 
	 "ord was last updated.")>  _
	Public Property ModifiedDate() As Date
		Get
			Return Me._ModifiedDate
		End Get
		Set
			If ((Me._ModifiedDate = value)  _
						= false) Then
				Me.OnModifiedDateChanging(value)
				Me.SendPropertyChanging
				Me._ModifiedDate = value
				Me.SendPropertyChanged("ModifiedDate")
				Me.OnModifiedDateChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ProductDescription_ProductModelProductDescriptionCulture", Storage:="_ProductDescription", ThisKey:="ProductDescriptionID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property ProductDescription() As ProductDescription
		Get
			Return Me._ProductDescription.Entity
		End Get
		Set
			Dim previousValue As ProductDescription = Me._ProductDescription.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._ProductDescription.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._ProductDescription.Entity = Nothing
					previousValue.ProductModelProductDescriptionCultures.Remove(Me)
				End If
				Me._ProductDescription.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.ProductModelProductDescriptionCultures.Add(Me)
					Me._ProductDescriptionID = value.Id
				Else
					Me._ProductDescriptionID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("ProductDescription")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Culture_ProductModelProductDescriptionCulture", Storage:="_Culture", ThisKey:="CultureID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property Culture() As Culture
		Get
			Return Me._Culture.Entity
		End Get
		Set
			Dim previousValue As Culture = Me._Culture.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Culture.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._Culture.Entity = Nothing
					previousValue.ProductModelProductDescriptionCultures.Remove(Me)
				End If
				Me._Culture.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.ProductModelProductDescriptionCultures.Add(Me)
					Me._CultureID = value.Id
				Else
					Me._CultureID = CType(Nothing,String)
				End If
				Me.SendPropertyChanged("Culture")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ProductModel_ProductModelProductDescriptionCulture", Storage:="_ProductModel", ThisKey:="ProductModelID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property ProductModel() As ProductModel
		Get
			Return Me._ProductModel.Entity
		End Get
		Set
			Dim previousValue As ProductModel = Me._ProductModel.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._ProductModel.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._ProductModel.Entity = Nothing
					previousValue.ProductModelProductDescriptionCultures.Remove(Me)
				End If
				Me._ProductModel.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.ProductModelProductDescriptionCultures.Add(Me)
					Me._ProductModelID = value.Id
				Else
					Me._ProductModelID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("ProductModel")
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
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
