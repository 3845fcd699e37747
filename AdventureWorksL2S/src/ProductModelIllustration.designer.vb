Option Strict Off
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductModelIllustration"),  _
 Global.System.ComponentModel.DescriptionAttribute("Production.ProductModelIllustration: Cross-reference table mapping product models and i"& _ 
 "llustrations."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductModelIllustration_ProductModelID_"& _ 
 "IllustrationID (ProductModelID, IllustrationID)")>  _
Partial Public Class ProductModelIllustration
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ProductModelID As Integer
	
	Private _IllustrationID As Integer
	
	Private _ModifiedDate As Date
	
	Private _ProductModel As EntityRef(Of ProductModel)
	
	Private _Illustration As EntityRef(Of Illustration)
	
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
	Partial Private Sub OnIllustrationIDChanging(value As Integer)
	End Sub
	Partial Private Sub OnIllustrationIDChanged()
	End Sub
	Partial Private Sub OnModifiedDateChanging(value As Date)
	End Sub
	Partial Private Sub OnModifiedDateChanged()
	End Sub
	#End Region
	
	Public Sub New()
		MyBase.New
		Me._ProductModel = New EntityRef(Of ProductModel)()
		Me._Illustration = New EntityRef(Of Illustration)()
		Me.OnCreated
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductModelID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.ProductModelIllustration.ProductModelID: Primary key. Foreign key to Pro"& _ 
	 "ductModel.ProductModelID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductModelIllustration_ProductModelID_IllustrationID (ProductModelID, I"& _ 
	 "llustrationID)")>  _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IllustrationID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.ProductModelIllustration.IllustrationID: Primary key. Foreign key to Illu"& _ 
	 "stration.IllustrationID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductModelIllustration_ProductModelID_IllustrationID (ProductModelID, I"& _ 
	 "llustrationID)")>  _
	Public Property IllustrationID() As Integer
		Get
			Return Me._IllustrationID
		End Get
		Set
			If ((Me._IllustrationID = value)  _
						= false) Then
				If Me._Illustration.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.OnIllustrationIDChanging(value)
				Me.SendPropertyChanging
				Me._IllustrationID = value
				Me.SendPropertyChanged("IllustrationID")
				Me.OnIllustrationIDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("Production.ProductModelIllustration.ModifiedDate: Date and time the record was last"& _ 
	 " updated.")>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ProductModel_ProductModelIllustration", Storage:="_ProductModel", ThisKey:="ProductModelID", OtherKey:="Id", IsForeignKey:=true)>  _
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
					previousValue.ProductModelIllustrations.Remove(Me)
				End If
				Me._ProductModel.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.ProductModelIllustrations.Add(Me)
					Me._ProductModelID = value.Id
				Else
					Me._ProductModelID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("ProductModel")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Illustration_ProductModelIllustration", Storage:="_Illustration", ThisKey:="IllustrationID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property Illustration() As Illustration
		Get
			Return Me._Illustration.Entity
		End Get
		Set
			Dim previousValue As Illustration = Me._Illustration.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Illustration.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._Illustration.Entity = Nothing
					previousValue.ProductModelIllustrations.Remove(Me)
				End If
				Me._Illustration.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.ProductModelIllustrations.Add(Me)
					Me._IllustrationID = value.Id
				Else
					Me._IllustrationID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Illustration")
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
