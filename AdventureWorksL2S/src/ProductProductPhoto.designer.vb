<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductProductPhoto"),  _
 Global.System.ComponentModel.Description("Production.ProductProductPhoto: Cross-reference table mapping products and product photos.")>  _
Public Class ProductProductPhoto
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _ProductID As Integer
    
    Private _ProductPhotoID As Integer
    
    Private _Product As Global.System.Data.Linq.EntityRef(Of Product)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._Product = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Product))
    End Sub
    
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductPhotoID", DbType:="int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property ProductPhotoID() As Integer
        Get
            Return Me._ProductPhotoID
        End Get
        Set
            If ((Me._ProductPhotoID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ProductPhotoID = value
                Me.SendPropertyChanged("ProductPhotoID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_ProductProductPhoto", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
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
                    previousValue.ProductProductPhotos.Remove(Me)
                End If
                Me._Product.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.ProductProductPhotos.Add(Me)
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
End Class
