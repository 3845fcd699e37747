Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductCostHistory"),  _
 System.ComponentModel.Description("Production.ProductCostHistory: Changes in the cost of a product over time."&Chr(13)&Chr(10)&"Indexes:"&Chr(13)&Chr(10)&"PK_ProductCostHistory_ProductID_StartDate (ProductID, StartDate)")>  _
Public Class ProductCostHistory
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _ProductID As Integer
    
    Private _StartDate As Date
    
    Private _EndDate As Global.System.Nullable(Of Date)
    
    Private _StandardCost As Decimal
    
    Private _ModifiedDate As Date
    
    Private _Product As EntityRef(Of Product)
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")>  _
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")>  _
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
        Me._Product = CType(Nothing,EntityRef(Of Product))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     System.ComponentModel.Description("Production.ProductCostHistory.ProductID: Product identification number. Foreign key "& _ 
        "to Product.ProductID"&Chr(13)&Chr(10)&"PK_ProductCostHistory_ProductID_StartDate (ProductID, StartDate)")>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If ((Me._ProductID = value)  _
                        = false) Then
                If Me._Product.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ProductID = value
                Me.SendPropertyChanged("ProductID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StartDate", DbType:="datetime NOT NULL", IsPrimaryKey:=true),  _
     System.ComponentModel.Description("Production.ProductCostHistory.StartDate: Product cost start date."&Chr(13)&Chr(10)&"PK_Pr"& _ 
        "oductCostHistory_ProductID_StartDate (ProductID, StartDate)")>  _
    Public Property StartDate() As Date
        Get
            Return Me._StartDate
        End Get
        Set
            If ((Me._StartDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._StartDate = value
                Me.SendPropertyChanged("StartDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EndDate", DbType:="datetime"),  _
     System.ComponentModel.Description("Production.ProductCostHistory.EndDate: Product cost end date.")>  _
    Public Property EndDate() As Global.System.Nullable(Of Date)
        Get
            Return Me._EndDate
        End Get
        Set
            If (Me._EndDate.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._EndDate = value
                Me.SendPropertyChanged("EndDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StandardCost", DbType:="money NOT NULL"),  _
     System.ComponentModel.Description("Production.ProductCostHistory.StandardCost: Standard cost of the product.")>  _
    Public Property StandardCost() As Decimal
        Get
            Return Me._StandardCost
        End Get
        Set
            If ((Me._StandardCost = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._StandardCost = value
                Me.SendPropertyChanged("StandardCost")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     System.ComponentModel.Description("Production.ProductCostHistory.ModifiedDate: Date and time the record was last update"& _ 
        "d.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_ProductCostHistory", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Product() As Product
        Get
            Return Me._Product.Entity
        End Get
        Set
            Dim previousValue As Product = Me._Product.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Product.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((Not (previousValue) Is Nothing)  _
                            = true) Then
                    Me._Product.Entity = Nothing
                    previousValue.ProductCostHistories.Remove(Me)
                End If
                Me._Product.Entity = value
                If ((Not (value) Is Nothing)  _
                            = true) Then
                    value.ProductCostHistories.Add(Me)
                    Me._ProductID = value.Id
                Else
                    Me._ProductID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Product")
            End If
        End Set
    End Property
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
