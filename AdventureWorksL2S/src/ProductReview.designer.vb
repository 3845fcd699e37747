Option Explicit On
Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview: Customer reviews of products they have purchased."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductReview_ProductReviewID (ProductReviewID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_ProductReview_ProductID_Name (Comments, ProductID, ReviewerName)"),  _
 Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductReview")>  _
Public Class ProductReview
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

Private _Id As Integer

Private _ProductID As Integer

Private _ReviewerName As String

Private _ReviewDate As System.DateTime

Private _EmailAddress As String

Private _Rating As Integer

Private _Comments As String

Private _ModifiedDate As System.DateTime

Private _Product As EntityRef(Of Product)

Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

Public Sub New()
MyBase.New
Me._Product = CType(Nothing, EntityRef(Of Product))
End Sub

    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.ProductReviewID: Primary key for ProductReview records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductReview_ProductReviewID (ProductReviewID)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, Name:="ProductReviewID")>  _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set
            If ((Me._Id = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.ProductID: Product identification number. Foreign key to Produc"& _ 
        "t.ProductID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_ProductReview_ProductID_Name (Comments, ProductID, ReviewerName)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL")>  _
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
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.ReviewerName: Name of the reviewer."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_ProductReview_ProductID_Name (Comments, ProductID, ReviewerName)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReviewerName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property ReviewerName() As String
        Get
            Return Me._ReviewerName
        End Get
        Set
            If (String.Equals(Me._ReviewerName, value) = false) Then
                Me.SendPropertyChanging
                Me._ReviewerName = value
                Me.SendPropertyChanged("ReviewerName")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.ReviewDate: Date review was submitted."),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReviewDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true)>  _
    Public Property ReviewDate() As System.DateTime
        Get
            Return Me._ReviewDate
        End Get
        Set
            If ((Me._ReviewDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ReviewDate = value
                Me.SendPropertyChanged("ReviewDate")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.EmailAddress: Reviewer's e-mail address."),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmailAddress", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property EmailAddress() As String
        Get
            Return Me._EmailAddress
        End Get
        Set
            If (String.Equals(Me._EmailAddress, value) = false) Then
                Me.SendPropertyChanging
                Me._EmailAddress = value
                Me.SendPropertyChanged("EmailAddress")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.Rating: Product rating given by the reviewer. Scale is 1 to 5 "& _ 
        "with 5 as the highest rating."),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rating", DbType:="int NOT NULL")>  _
    Public Property Rating() As Integer
        Get
            Return Me._Rating
        End Get
        Set
            If ((Me._Rating = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Rating = value
                Me.SendPropertyChanged("Rating")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.Comments: Reviewer's comments"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_ProductReview_ProductID_Name (Comments, ProductID, ReviewerName)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Comments", DbType:="nvarchar(3850)")>  _
    Public Property Comments() As String
        Get
            Return Me._Comments
        End Get
        Set
            If (String.Equals(Me._Comments, value) = false) Then
                Me.SendPropertyChanging
                Me._Comments = value
                Me.SendPropertyChanged("Comments")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.ModifiedDate: Date and time the record was last updated."),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true)>  _
    Public Property ModifiedDate() As System.DateTime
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_ProductReview", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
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
                    previousValue.ProductReviews.Remove(Me)
                End If
                Me._Product.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.ProductReviews.Add(Me)
                    Me._ProductID = value.Id
                Else
                    Me._ProductID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Product")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
