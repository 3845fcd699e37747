<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.SpecialOfferProduct"),  _
 Global.System.ComponentModel.Description("Sales.SpecialOfferProduct: Cross-reference table mapping products to special offer discounts.")>  _
Public Class SpecialOfferProduct
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _SpecialOfferID As Integer
    
    Private _ProductID As Integer
    
    Private _SalesOrderDetails As Global.System.Data.Linq.EntitySet(Of SalesOrderDetail)
    
    Private _Product As Global.System.Data.Linq.EntityRef(Of Product)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._SalesOrderDetails = New Global.System.Data.Linq.EntitySet(Of SalesOrderDetail)(AddressOf Me.attach_SalesOrderDetails, AddressOf Me.detach_SalesOrderDetails)
        Me._Product = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Product))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SpecialOfferID", DbType:="int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property SpecialOfferID() As Integer
        Get
            Return Me._SpecialOfferID
        End Get
        Set
            If ((Me._SpecialOfferID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SpecialOfferID = value
                Me.SendPropertyChanged("SpecialOfferID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If ((Me._ProductID = value)  _
                        = false) Then
                If Me._Product.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ProductID = value
                Me.SendPropertyChanged("ProductID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SpecialOfferProduct_SalesOrderDetail", Storage:="_SalesOrderDetails", ThisKey:="SpecialOfferID,ProductID", OtherKey:="SpecialOfferID,ProductID")>  _
    Public Property SalesOrderDetails() As Global.System.Data.Linq.EntitySet(Of SalesOrderDetail)
        Get
            Return Me._SalesOrderDetails
        End Get
        Set
            Me._SalesOrderDetails.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_SpecialOfferProduct", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Product() As Product
        Get
            Return Me._Product.Entity
        End Get
        Set
            Dim previousValue As Product = Me._Product.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Product.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Product.Entity = Nothing
                    previousValue.SpecialOfferProducts.Remove(Me)
                End If
                Me._Product.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.SpecialOfferProducts.Add(Me)
                    Me._ProductID = value.Id
                Else
                    Me._ProductID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Product")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ( Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ( Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_SalesOrderDetails(ByVal entity As SalesOrderDetail)
        Me.SendPropertyChanging
        entity.SpecialOfferProduct = Me
    End Sub
    
    Private Sub detach_SalesOrderDetails(ByVal entity As SalesOrderDetail)
        Me.SendPropertyChanging
        entity.SpecialOfferProduct = Nothing
    End Sub
End Class
