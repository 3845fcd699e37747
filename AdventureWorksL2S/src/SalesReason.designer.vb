<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.SalesReason"),  _
 Global.System.ComponentModel.Description("Sales.SalesReason: Lookup table of customer purchase reasons.")>  _
Public Class SalesReason
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _Id As Integer
    
    Private _SalesOrderHeaderSalesReasons As Global.System.Data.Linq.EntitySet(Of SalesOrderHeaderSalesReason)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._SalesOrderHeaderSalesReasons = New Global.System.Data.Linq.EntitySet(Of SalesOrderHeaderSalesReason)(AddressOf Me.attach_SalesOrderHeaderSalesReasons, AddressOf Me.detach_SalesOrderHeaderSalesReasons)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="SalesReasonID", Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesReason_SalesOrderHeaderSalesReason", Storage:="_SalesOrderHeaderSalesReasons", ThisKey:="Id", OtherKey:="SalesReasonID")>  _
    Public Property SalesOrderHeaderSalesReasons() As Global.System.Data.Linq.EntitySet(Of SalesOrderHeaderSalesReason)
        Get
            Return Me._SalesOrderHeaderSalesReasons
        End Get
        Set
            Me._SalesOrderHeaderSalesReasons.Assign(value)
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
    
    Private Sub attach_SalesOrderHeaderSalesReasons(ByVal entity As SalesOrderHeaderSalesReason)
        Me.SendPropertyChanging
        entity.SalesReason = Me
    End Sub
    
    Private Sub detach_SalesOrderHeaderSalesReasons(ByVal entity As SalesOrderHeaderSalesReason)
        Me.SendPropertyChanging
        entity.SalesReason = Nothing
    End Sub
End Class
