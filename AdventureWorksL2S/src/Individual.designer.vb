<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.Individual"),  _
 Global.System.ComponentModel.Description("Sales.Individual: Demographic data about customers that purchase Adventure Works products online.")>  _
Public Class Individual
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _CustomerID As Integer
    
    Private _ContactID As Integer
    
    Private _Contact As Global.System.Data.Linq.EntityRef(Of Contact)
    
    Private _Customer As Global.System.Data.Linq.EntityRef(Of Customer)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._Contact = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Contact))
        Me._Customer = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Customer))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property CustomerID() As Integer
        Get
            Return Me._CustomerID
        End Get
        Set
            If ((Me._CustomerID = value)  _
                        = false) Then
                If Me._Customer.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._CustomerID = value
                Me.SendPropertyChanged("CustomerID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactID", DbType:="int NOT NULL")>  _
    Public Property ContactID() As Integer
        Get
            Return Me._ContactID
        End Get
        Set
            If ((Me._ContactID = value)  _
                        = false) Then
                If Me._Contact.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ContactID = value
                Me.SendPropertyChanged("ContactID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_Individual", Storage:="_Contact", ThisKey:="ContactID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Contact() As Contact
        Get
            Return Me._Contact.Entity
        End Get
        Set
            Dim previousValue As Contact = Me._Contact.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Contact.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Contact.Entity = Nothing
                    previousValue.Individuals.Remove(Me)
                End If
                Me._Contact.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.Individuals.Add(Me)
                    Me._ContactID = value.Id
                Else
                    Me._ContactID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Contact")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Customer_Individual", Storage:="_Customer", ThisKey:="CustomerID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Customer() As Customer
        Get
            Return Me._Customer.Entity
        End Get
        Set
            Dim previousValue As Customer = Me._Customer.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Customer.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Customer.Entity = Nothing
                    previousValue.Individual = Nothing
                End If
                Me._Customer.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.Individual = Me
                    Me._CustomerID = value.Id
                Else
                    Me._CustomerID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Customer")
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
