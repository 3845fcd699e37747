#Region "Purchasing"
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Purchasing.ProductVendor"), Global.System.ComponentModel.Description("Purchasing.ProductVendor: Cross-reference table mapping vendors with the products they supply.
Indexes:
PK_ProductVendor_ProductID_VendorID (ProductID, VendorID); 
IX_ProductVendor_UnitMeasureCode (UnitMeasureCode); 
IX_ProductVendor_VendorID (VendorID)")>  _
Public Class ProductVendor
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private _ProductID As Integer
    
    Private _VendorID As Integer
    
    Private _AverageLeadTime As Integer
    
    Private _StandardPrice As Decimal
    
    Private _LastReceiptCost As System.Nullable(Of Decimal)
    
    Private _LastReceiptDate As System.Nullable(Of Date)
    
    Private _MinOrderQty As Integer
    
    Private _MaxOrderQty As Integer
    
    Private _OnOrderQty As System.Nullable(Of Integer)
    
    Private _UnitMeasureCode As String
    
    Private _ModifiedDate As Date
    
    Private _Product As System.Data.Linq.EntityRef(Of Product)
    
    Private _UnitMeasure As System.Data.Linq.EntityRef(Of UnitMeasure)
    
    Private _Vendor As System.Data.Linq.EntityRef(Of Vendor)
        
    Public Sub New()
        MyBase.New
        Me._Product = CType(Nothing,System.Data.Linq.EntityRef(Of Product))
        Me._UnitMeasure = CType(Nothing,System.Data.Linq.EntityRef(Of UnitMeasure))
        Me._Vendor = CType(Nothing,System.Data.Linq.EntityRef(Of Vendor))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL", IsPrimaryKey:=true), Global.System.ComponentModel.Description("Purchasing.ProductVendor.ProductID: Primary key. Foreign key to Product.ProductID.
PK_ProductVendor_ProductID_VendorID (ProductID, VendorID)")>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If ((Me._ProductID = Value)  _
                        = false) Then
                If Me._Product.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ProductID = Value
                Me.SendPropertyChanged("ProductID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VendorID", DbType:="int NOT NULL", IsPrimaryKey:=true), Global.System.ComponentModel.Description("Purchasing.ProductVendor.VendorID: Primary key. Foreign key to Vendor.VendorID.
PK_ProductVendor_ProductID_VendorID (ProductID, VendorID); 
IX_ProductVendor_VendorID (VendorID)")>  _
    Public Property VendorID() As Integer
        Get
            Return Me._VendorID
        End Get
        Set
            If ((Me._VendorID = Value)  _
                        = false) Then
                If Me._Vendor.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._VendorID = Value
                Me.SendPropertyChanged("VendorID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AverageLeadTime", DbType:="int NOT NULL"), Global.System.ComponentModel.Description("Purchasing.ProductVendor.AverageLeadTime: The average span of time (in days) between placing an order with the vendor and receiving the purchased product.")>  _
    Public Property AverageLeadTime() As Integer
        Get
            Return Me._AverageLeadTime
        End Get
        Set
            If ((Me._AverageLeadTime = Value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._AverageLeadTime = Value
                Me.SendPropertyChanged("AverageLeadTime")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StandardPrice", DbType:="money NOT NULL"), Global.System.ComponentModel.Description("Purchasing.ProductVendor.StandardPrice: The vendor's usual selling price.")>  _
    Public Property StandardPrice() As Decimal
        Get
            Return Me._StandardPrice
        End Get
        Set
            If ((Me._StandardPrice = Value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._StandardPrice = Value
                Me.SendPropertyChanged("StandardPrice")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastReceiptCost", DbType:="money"), Global.System.ComponentModel.Description("Purchasing.ProductVendor.LastReceiptCost: The selling price when last purchased.")>  _
    Public Property LastReceiptCost() As System.Nullable(Of Decimal)
        Get
            Return Me._LastReceiptCost
        End Get
        Set
            If (Me._LastReceiptCost.Equals(Value) = false) Then
                Me.SendPropertyChanging
                Me._LastReceiptCost = Value
                Me.SendPropertyChanged("LastReceiptCost")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastReceiptDate", DbType:="datetime"), Global.System.ComponentModel.Description("Purchasing.ProductVendor.LastReceiptDate: Date the product was last received by the vendor.")>  _
    Public Property LastReceiptDate() As System.Nullable(Of Date)
        Get
            Return Me._LastReceiptDate
        End Get
        Set
            If (Me._LastReceiptDate.Equals(Value) = false) Then
                Me.SendPropertyChanging
                Me._LastReceiptDate = Value
                Me.SendPropertyChanged("LastReceiptDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MinOrderQty", DbType:="int NOT NULL"), Global.System.ComponentModel.Description("Purchasing.ProductVendor.MinOrderQty: The maximum quantity that should be ordered.")>  _
    Public Property MinOrderQty() As Integer
        Get
            Return Me._MinOrderQty
        End Get
        Set
            If ((Me._MinOrderQty = Value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MinOrderQty = Value
                Me.SendPropertyChanged("MinOrderQty")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MaxOrderQty", DbType:="int NOT NULL"), Global.System.ComponentModel.Description("Purchasing.ProductVendor.MaxOrderQty: The minimum quantity that should be ordered.")>  _
    Public Property MaxOrderQty() As Integer
        Get
            Return Me._MaxOrderQty
        End Get
        Set
            If ((Me._MaxOrderQty = Value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MaxOrderQty = Value
                Me.SendPropertyChanged("MaxOrderQty")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OnOrderQty", DbType:="int"), Global.System.ComponentModel.Description("Purchasing.ProductVendor.OnOrderQty: The quantity currently on order.")>  _
    Public Property OnOrderQty() As System.Nullable(Of Integer)
        Get
            Return Me._OnOrderQty
        End Get
        Set
            If (Me._OnOrderQty.Equals(Value) = false) Then
                Me.SendPropertyChanging
                Me._OnOrderQty = Value
                Me.SendPropertyChanged("OnOrderQty")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UnitMeasureCode", DbType:="nchar(3) NOT NULL", CanBeNull:=false), Global.System.ComponentModel.Description("Purchasing.ProductVendor.UnitMeasureCode: The product's unit of measure.
IX_ProductVendor_UnitMeasureCode (UnitMeasureCode)")>  _
    Public Property UnitMeasureCode() As String
        Get
            Return Me._UnitMeasureCode
        End Get
        Set
            If (String.Equals(Me._UnitMeasureCode, Value) = false) Then
                If Me._UnitMeasure.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._UnitMeasureCode = Value
                Me.SendPropertyChanged("UnitMeasureCode")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), Global.System.ComponentModel.Description("Purchasing.ProductVendor.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            If ((Me._ModifiedDate = Value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = Value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_ProductVendor", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Product() As Product
        Get
            Return Me._Product.Entity
        End Get
        Set
            Dim previousValue As Product = Me._Product.Entity
            If ((Object.Equals(previousValue, Value) = false)  _
                        OrElse (Me._Product.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._Product.Entity = Nothing
                    previousValue.ProductVendors.Remove(Me)
                End If
                Me._Product.Entity = Value
                If (Not (Value) Is Nothing) Then
                    Value.ProductVendors.Add(Me)
                    Me._ProductID = Value.Id
                Else
                    Me._ProductID = 0
                End If
                Me.SendPropertyChanged("Product")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="UnitMeasure_ProductVendor", Storage:="_UnitMeasure", ThisKey:="UnitMeasureCode", OtherKey:="Code", IsForeignKey:=true)>  _
    Public Property UnitMeasure() As UnitMeasure
        Get
            Return Me._UnitMeasure.Entity
        End Get
        Set
            Dim previousValue As UnitMeasure = Me._UnitMeasure.Entity
            If ((Object.Equals(previousValue, Value) = false)  _
                        OrElse (Me._UnitMeasure.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._UnitMeasure.Entity = Nothing
                    previousValue.ProductVendors.Remove(Me)
                End If
                Me._UnitMeasure.Entity = Value
                If (Not (Value) Is Nothing) Then
                    Value.ProductVendors.Add(Me)
                    Me._UnitMeasureCode = Value.Code
                Else
                    Me._UnitMeasureCode = Nothing
                End If
                Me.SendPropertyChanged("UnitMeasure")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Vendor_ProductVendor", Storage:="_Vendor", ThisKey:="VendorID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Vendor() As Vendor
        Get
            Return Me._Vendor.Entity
        End Get
        Set
            Dim previousValue As Vendor = Me._Vendor.Entity
            If ((Object.Equals(previousValue, Value) = false)  _
                        OrElse (Me._Vendor.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._Vendor.Entity = Nothing
                    previousValue.ProductVendors.Remove(Me)
                End If
                Me._Vendor.Entity = Value
                If (Not (Value) Is Nothing) Then
                    Value.ProductVendors.Add(Me)
                    Me._VendorID = Value.Id
                Else
                    Me._VendorID = 0
                End If
                Me.SendPropertyChanged("Vendor")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, Global.AdventureWorksL2S.ProductVendor.emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.BillOfMaterials"), Global.System.ComponentModel.Description("Production.BillOfMaterials: Items required to make bicycles and bicycle subassemblies. It identifies the heirarchical relationship between a parent product and its components.
Indexes:
PK_BillOfMaterials_BillOfMaterialsID (BillOfMaterialsID); 
AK_BillOfMaterials_ProductAssemblyID_ComponentID_StartDate (ProductAssemblyID, ComponentID, StartDate); 
IX_BillOfMaterials_UnitMeasureCode (UnitMeasureCode)")>  _
Public Class BillOfMaterial
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private _sID As Integer
    
    Private _ProductAssemblyID As System.Nullable(Of Integer)
    
    Private _ComponentID As Integer
    
    Private _StartDate As Date
    
    Private _EndDate As System.Nullable(Of Date)
    
    Private _UnitMeasureCode As String
    
    Private _BOMLevel As Short
    
    Private _PerAssemblyQty As Decimal
    
    Private _ModifiedDate As Date
    
    Private _ProductByProductAssemblyID As System.Data.Linq.EntityRef(Of Product)
    
    Private _ProductByComponentID As System.Data.Linq.EntityRef(Of Product)
    
    Private _UnitMeasure As System.Data.Linq.EntityRef(Of UnitMeasure)
    
    Public Sub New()
        MyBase.New
        Me._ProductByProductAssemblyID = CType(Nothing,System.Data.Linq.EntityRef(Of Product))
        Me._ProductByComponentID = CType(Nothing,System.Data.Linq.EntityRef(Of Product))
        Me._UnitMeasure = CType(Nothing,System.Data.Linq.EntityRef(Of UnitMeasure))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="BillOfMaterialsID", Storage:="_sID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true), Global.System.ComponentModel.Description("Production.BillOfMaterials.BillOfMaterialsID: Primary key for BillOfMaterials records.
PK_BillOfMaterials_BillOfMaterialsID (BillOfMaterialsID)")>  _
    Public Property sID() As Integer
        Get
            Return Me._sID
        End Get
        Set
            If ((Me._sID = Value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._sID = Value
                Me.SendPropertyChanged("sID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductAssemblyID", DbType:="int"), Global.System.ComponentModel.Description("Production.BillOfMaterials.ProductAssemblyID: Parent product identification number. Foreign key to Product.ProductID.
AK_BillOfMaterials_ProductAssemblyID_ComponentID_StartDate (ProductAssemblyID, ComponentID, StartDate)")>  _
    Public Property ProductAssemblyID() As System.Nullable(Of Integer)
        Get
            Return Me._ProductAssemblyID
        End Get
        Set
            If (Me._ProductAssemblyID.Equals(Value) = false) Then
                If Me._ProductByProductAssemblyID.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ProductAssemblyID = Value
                Me.SendPropertyChanged("ProductAssemblyID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ComponentID", DbType:="int NOT NULL"), Global.System.ComponentModel.Description("Production.BillOfMaterials.ComponentID: Component identification number. Foreign key to Product.ProductID.
AK_BillOfMaterials_ProductAssemblyID_ComponentID_StartDate (ProductAssemblyID, ComponentID, StartDate)")>  _
    Public Property ComponentID() As Integer
        Get
            Return Me._ComponentID
        End Get
        Set
            If ((Me._ComponentID = Value)  _
                        = false) Then
                If Me._ProductByComponentID.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ComponentID = Value
                Me.SendPropertyChanged("ComponentID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StartDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), Global.System.ComponentModel.Description("Production.BillOfMaterials.StartDate: Date the component started being used in the assembly item.
AK_BillOfMaterials_ProductAssemblyID_ComponentID_StartDate (ProductAssemblyID, ComponentID, StartDate)")>  _
    Public Property StartDate() As Date
        Get
            Return Me._StartDate
        End Get
        Set
            If ((Me._StartDate = Value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._StartDate = Value
                Me.SendPropertyChanged("StartDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EndDate", DbType:="datetime"), Global.System.ComponentModel.Description("Production.BillOfMaterials.EndDate: Date the component stopped being used in the assembly item.")>  _
    Public Property EndDate() As System.Nullable(Of Date)
        Get
            Return Me._EndDate
        End Get
        Set
            If (Me._EndDate.Equals(Value) = false) Then
                Me.SendPropertyChanging
                Me._EndDate = Value
                Me.SendPropertyChanged("EndDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UnitMeasureCode", DbType:="nchar(3) NOT NULL", CanBeNull:=false), Global.System.ComponentModel.Description("Production.BillOfMaterials.UnitMeasureCode: Standard code identifying the unit of measure for the quantity.
IX_BillOfMaterials_UnitMeasureCode (UnitMeasureCode)")>  _
    Public Property UnitMeasureCode() As String
        Get
            Return Me._UnitMeasureCode
        End Get
        Set
            If (String.Equals(Me._UnitMeasureCode, Value) = false) Then
                If Me._UnitMeasure.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._UnitMeasureCode = Value
                Me.SendPropertyChanged("UnitMeasureCode")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BOMLevel", DbType:="smallint NOT NULL"), Global.System.ComponentModel.Description("Production.BillOfMaterials.BOMLevel: Indicates the depth the component is from its parent (AssemblyID).")>  _
    Public Property BOMLevel() As Short
        Get
            Return Me._BOMLevel
        End Get
        Set
            If ((Me._BOMLevel = Value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BOMLevel = Value
                Me.SendPropertyChanged("BOMLevel")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PerAssemblyQty", DbType:="decimal(8,2) NOT NULL"), Global.System.ComponentModel.Description("Production.BillOfMaterials.PerAssemblyQty: Quantity of the component needed to create the assembly.")>  _
    Public Property PerAssemblyQty() As Decimal
        Get
            Return Me._PerAssemblyQty
        End Get
        Set
            If ((Me._PerAssemblyQty = Value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PerAssemblyQty = Value
                Me.SendPropertyChanged("PerAssemblyQty")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), Global.System.ComponentModel.Description("Production.BillOfMaterials.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            If ((Me._ModifiedDate = Value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = Value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_BillOfMaterial", Storage:="_ProductByProductAssemblyID", ThisKey:="ProductAssemblyID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property ProductByProductAssemblyID() As Product
        Get
            Return Me._ProductByProductAssemblyID.Entity
        End Get
        Set
            Dim previousValue As Product = Me._ProductByProductAssemblyID.Entity
            If ((Object.Equals(previousValue, Value) = false)  _
                        OrElse (Me._ProductByProductAssemblyID.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._ProductByProductAssemblyID.Entity = Nothing
                    previousValue.BillOfMaterialsByProductAssemblyID.Remove(Me)
                End If
                Me._ProductByProductAssemblyID.Entity = Value
                If (Not (Value) Is Nothing) Then
                    Value.BillOfMaterialsByProductAssemblyID.Add(Me)
                    Me._ProductAssemblyID = CType(Value.Id,System.Nullable(Of Integer))
                Else
                    Me._ProductAssemblyID = Nothing
                End If
                Me.SendPropertyChanged("ProductByProductAssemblyID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_BillOfMaterial1", Storage:="_ProductByComponentID", ThisKey:="ComponentID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property ProductByComponentID() As Product
        Get
            Return Me._ProductByComponentID.Entity
        End Get
        Set
            Dim previousValue As Product = Me._ProductByComponentID.Entity
            If ((Object.Equals(previousValue, Value) = false)  _
                        OrElse (Me._ProductByComponentID.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._ProductByComponentID.Entity = Nothing
                    previousValue.BillOfMaterialsByComponentID.Remove(Me)
                End If
                Me._ProductByComponentID.Entity = Value
                If (Not (Value) Is Nothing) Then
                    Value.BillOfMaterialsByComponentID.Add(Me)
                    Me._ComponentID = Value.Id
                Else
                    Me._ComponentID = 0
                End If
                Me.SendPropertyChanged("ProductByComponentID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="UnitMeasure_BillOfMaterial", Storage:="_UnitMeasure", ThisKey:="UnitMeasureCode", OtherKey:="Code", IsForeignKey:=true)>  _
    Public Property UnitMeasure() As UnitMeasure
        Get
            Return Me._UnitMeasure.Entity
        End Get
        Set
            Dim previousValue As UnitMeasure = Me._UnitMeasure.Entity
            If ((Object.Equals(previousValue, Value) = false)  _
                        OrElse (Me._UnitMeasure.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._UnitMeasure.Entity = Nothing
                    previousValue.BillOfMaterials.Remove(Me)
                End If
                Me._UnitMeasure.Entity = Value
                If (Not (Value) Is Nothing) Then
                    Value.BillOfMaterials.Add(Me)
                    Me._UnitMeasureCode = Value.Code
                Else
                    Me._UnitMeasureCode = Nothing
                End If
                Me.SendPropertyChanged("UnitMeasure")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, Global.AdventureWorksL2S.BillOfMaterial.emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
End Class
#End Region
