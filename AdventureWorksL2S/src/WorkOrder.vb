Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.WorkOrder"), _
 Description("Production.WorkOrder: Manufacturing work orders.
Indexes:
PK_WorkOrder_WorkOrderID (WorkOrderID); 
IX_WorkOrder_ProductID (ProductID); 
IX_WorkOrder_ScrapReasonID (ScrapReasonID)")> _
Partial Public Class WorkOrder
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _Id As Integer

    Private _ProductID As Integer

    Private _OrderQty As Integer

    Private _StockedQty As Integer

    Private _ScrappedQty As Short

    Private _StartDate As Date

    Private _EndDate As Nullable(Of Date)

    Private _DueDate As Date

    Private _ScrapReasonID As Nullable(Of Short)

    Private _ModifiedDate As System.DateTime

    Private _WorkOrderRoutings As System.Data.Linq.EntitySet(Of WorkOrderRouting)

    Private _Product As System.Data.Linq.EntityRef(Of Product)

    Private _ScrapReason As System.Data.Linq.EntityRef(Of ScrapReason)

#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnIdChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnIdChanged()
    End Sub
    Partial Private Sub OnProductIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnProductIDChanged()
    End Sub
    Partial Private Sub OnOrderQtyChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnOrderQtyChanged()
    End Sub
    Partial Private Sub OnStockedQtyChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnStockedQtyChanged()
    End Sub
    Partial Private Sub OnScrappedQtyChanging(ByVal value As Short)
    End Sub
    Partial Private Sub OnScrappedQtyChanged()
    End Sub
    Partial Private Sub OnStartDateChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnStartDateChanged()
    End Sub
    Partial Private Sub OnEndDateChanging(ByVal value As Nullable(Of Date))
    End Sub
    Partial Private Sub OnEndDateChanged()
    End Sub
    Partial Private Sub OnDueDateChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnDueDateChanged()
    End Sub
    Partial Private Sub OnScrapReasonIDChanging(ByVal value As Nullable(Of Short))
    End Sub
    Partial Private Sub OnScrapReasonIDChanged()
    End Sub
    Partial Private Sub OnModifiedDateChanging(ByVal value As System.DateTime)
    End Sub
    Partial Private Sub OnModifiedDateChanged()
    End Sub
#End Region

    Public Sub New()

        MyBase.New()

        Me._WorkOrderRoutings = New System.Data.Linq.EntitySet(Of WorkOrderRouting)(AddressOf Me.attach_WorkOrderRoutings, AddressOf Me.detach_WorkOrderRoutings)

        Me._Product = New System.Data.Linq.EntityRef(Of Product)
        Me._ScrapReason = New System.Data.Linq.EntityRef(Of ScrapReason)

        OnCreated()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, Name:="WorkOrderID", DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True), _
     Description("Production.WorkOrder.WorkOrderID: Primary key for WorkOrder records.
PK_WorkOrder_WorkOrderID (WorkOrderID)")> _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Integer)
            If ((Me._Id = value) = False) Then
                Me.OnIdChanging(value)
                Me.SendPropertyChanging()
                Me._Id = value
                Me.SendPropertyChanged("Id")
                Me.OnIdChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL"), _
     Description("Production.WorkOrder.ProductID: Product identification number. Foreign key to Product.ProductID.
IX_WorkOrder_ProductID (ProductID)")> _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ProductID = value) = False) Then
                If Me._Product.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.OnProductIDChanging(value)
                Me.SendPropertyChanging()
                Me._ProductID = value
                Me.SendPropertyChanged("ProductID")
                Me.OnProductIDChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrderQty", DbType:="int NOT NULL"), _
     Description("Production.WorkOrder.OrderQty: Product quantity to build.")> _
    Public Property OrderQty() As Integer
        Get
            Return Me._OrderQty
        End Get
        Set(ByVal value As Integer)
            If ((Me._OrderQty = value) = False) Then
                Me.OnOrderQtyChanging(value)
                Me.SendPropertyChanging()
                Me._OrderQty = value
                Me.SendPropertyChanged("OrderQty")
                Me.OnOrderQtyChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StockedQty", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="int NOT NULL", IsDbGenerated:=True), _
     Description("Production.WorkOrder.StockedQty: Quantity built and put in inventory.")> _
    Public Property StockedQty() As Integer
        Get
            Return Me._StockedQty
        End Get
        Set(ByVal value As Integer)
            If ((Me._StockedQty = value) = False) Then
                Me.OnStockedQtyChanging(value)
                Me.SendPropertyChanging()
                Me._StockedQty = value
                Me.SendPropertyChanged("StockedQty")
                Me.OnStockedQtyChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ScrappedQty", DbType:="smallint NOT NULL"), _
     Description("Production.WorkOrder.ScrappedQty: Quantity that failed inspection.")> _
    Public Property ScrappedQty() As Short
        Get
            Return Me._ScrappedQty
        End Get
        Set(ByVal value As Short)
            If ((Me._ScrappedQty = value) = False) Then
                Me.OnScrappedQtyChanging(value)
                Me.SendPropertyChanging()
                Me._ScrappedQty = value
                Me.SendPropertyChanged("ScrappedQty")
                Me.OnScrappedQtyChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StartDate", DbType:="datetime NOT NULL"), _
     Description("Production.WorkOrder.StartDate: Work order start date.")> _
    Public Property StartDate() As Date
        Get
            Return Me._StartDate
        End Get
        Set(ByVal value As Date)
            If (Date.Compare(Me._StartDate, value) <> 0) Then
                Me.OnStartDateChanging(value)
                Me.SendPropertyChanging()
                Me._StartDate = value
                Me.SendPropertyChanged("StartDate")
                Me.OnStartDateChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EndDate", DbType:="datetime"), _
     Description("Production.WorkOrder.EndDate: Work order end date.")> _
    Public Property EndDate() As Nullable(Of Date)
        Get
            Return Me._EndDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            If (Me._EndDate.Equals(value) = False) Then
                Me.OnEndDateChanging(value)
                Me.SendPropertyChanging()
                Me._EndDate = value
                Me.SendPropertyChanged("EndDate")
                Me.OnEndDateChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DueDate", DbType:="datetime NOT NULL"), _
     Description("Production.WorkOrder.DueDate: Work order due date.")> _
    Public Property DueDate() As Date
        Get
            Return Me._DueDate
        End Get
        Set(ByVal value As Date)
            If (Date.Compare(Me._DueDate, value) <> 0) Then
                Me.OnDueDateChanging(value)
                Me.SendPropertyChanging()
                Me._DueDate = value
                Me.SendPropertyChanged("DueDate")
                Me.OnDueDateChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ScrapReasonID", DbType:="smallint"), _
     Description("Production.WorkOrder.ScrapReasonID: Reason for inspection failure.
IX_WorkOrder_ScrapReasonID (ScrapReasonID)")> _
    Public Property ScrapReasonID() As Nullable(Of Short)
        Get
            Return Me._ScrapReasonID
        End Get
        Set(ByVal value As Nullable(Of Short))
            If (Me._ScrapReasonID.Equals(value) = False) Then
                If Me._ScrapReason.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.OnScrapReasonIDChanging(value)
                Me.SendPropertyChanging()
                Me._ScrapReasonID = value
                Me.SendPropertyChanged("ScrapReasonID")
                Me.OnScrapReasonIDChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=True), _
     Description("Production.WorkOrder.ModifiedDate: Date and time the record was last updated.")> _
    Public Property ModifiedDate() As System.DateTime
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal value As System.DateTime)
            If (System.DateTime.Compare(Me._ModifiedDate, value) <> 0) Then
                Me.OnModifiedDateChanging(value)
                Me.SendPropertyChanging()
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
                Me.OnModifiedDateChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkOrder_WorkOrderRouting", Storage:="_WorkOrderRoutings", ThisKey:="Id", OtherKey:="WorkOrderID")> _
    Public Property WorkOrderRoutings() As System.Data.Linq.EntitySet(Of WorkOrderRouting)
        Get
            Return Me._WorkOrderRoutings
        End Get
        Set(ByVal value As System.Data.Linq.EntitySet(Of WorkOrderRouting))
            Me._WorkOrderRoutings.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_WorkOrder", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=True)> _
    Public Property Product() As Product
        Get
            Return Me._Product.Entity
        End Get
        Set(ByVal value As Product)
            Dim previousValue As Product = Me._Product.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Product.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                            = False) Then
                    Me._Product.Entity = Nothing
                    previousValue.WorkOrders.Remove(Me)
                End If
                Me._Product.Entity = value
                If ((value Is Nothing) _
                            = False) Then
                    value.WorkOrders.Add(Me)
                    Me._ProductID = value.Id
                Else
                    Me._ProductID = Nothing
                End If
                Me.SendPropertyChanged("Product")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ScrapReason_WorkOrder", Storage:="_ScrapReason", ThisKey:="ScrapReasonID", OtherKey:="Id", IsForeignKey:=True)> _
    Public Property ScrapReason() As ScrapReason
        Get
            Return Me._ScrapReason.Entity
        End Get
        Set(ByVal value As ScrapReason)
            Dim previousValue As ScrapReason = Me._ScrapReason.Entity
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._ScrapReason.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    Me._ScrapReason.Entity = Nothing
                    previousValue.WorkOrders.Remove(Me)
                End If
                Me._ScrapReason.Entity = value
                If ((value Is Nothing) = False) Then
                    value.WorkOrders.Add(Me)
                    Me._ScrapReasonID = value.Id
                Else
                    Me._ScrapReasonID = Nothing
                End If
                Me.SendPropertyChanged("ScrapReason")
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

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Private Sub attach_WorkOrderRoutings(ByVal entity As WorkOrderRouting)
        Me.SendPropertyChanging()
        entity.WorkOrder = Me
    End Sub

    Private Sub detach_WorkOrderRoutings(ByVal entity As WorkOrderRouting)
        Me.SendPropertyChanging()
        entity.WorkOrder = Nothing
    End Sub

End Class
