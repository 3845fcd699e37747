<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.Illustration"),  _
 Global.System.ComponentModel.Description("Production.Illustration: Bicycle assembly diagrams.")>  _
Public Class Illustration
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _Id As Integer
    
    Private _ProductModelIllustrations As Global.System.Data.Linq.EntitySet(Of ProductModelIllustration)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._ProductModelIllustrations = New Global.System.Data.Linq.EntitySet(Of ProductModelIllustration)(AddressOf Me.attach_ProductModelIllustrations, AddressOf Me.detach_ProductModelIllustrations)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="IllustrationID", Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Illustration_ProductModelIllustration", Storage:="_ProductModelIllustrations", ThisKey:="Id", OtherKey:="IllustrationID")>  _
    Public Property ProductModelIllustrations() As Global.System.Data.Linq.EntitySet(Of ProductModelIllustration)
        Get
            Return Me._ProductModelIllustrations
        End Get
        Set
            Me._ProductModelIllustrations.Assign(value)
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
    
    Private Sub attach_ProductModelIllustrations(ByVal entity As ProductModelIllustration)
        Me.SendPropertyChanging
        entity.Illustration = Me
    End Sub
    
    Private Sub detach_ProductModelIllustrations(ByVal entity As ProductModelIllustration)
        Me.SendPropertyChanging
        entity.Illustration = Nothing
    End Sub
End Class
