<Global.System.ComponentModel.Description("Sales.SalesTaxRate: Tax rate lookup table."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_SalesTaxRate_SalesTaxRateID (SalesTaxRateID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_SalesTaxRate_rowguid (rowguid); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_SalesTaxRate_StateProvinceID_TaxType (StateProvinceID, TaxType)"),  _
 Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.SalesTaxRate")>  _
Public Class SalesTaxRate
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _Id As Integer
	
	Private _StateProvinceID As Integer
	
	Private _TaxType As Byte
	
	Private _TaxRate As Decimal
	
	Private _Name As String
	
	Private _Rowguid As System.Guid
	
	Private _ModifiedDate As Date
	
	Private _StateProvince As System.Data.Linq.EntityRef(Of StateProvince)
	
	Public Sub New()
		MyBase.New
		Me._StateProvince = New System.Data.Linq.EntityRef(Of StateProvince)
	End Sub
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.SalesTaxRateID: Primary key for SalesTaxRate records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_SalesTaxRate_SalesTaxRateID (SalesTaxRateID)"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="SalesTaxRateID", Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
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
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.StateProvinceID: State, province, or country/region the sales tax applies to."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_SalesTaxRate_StateProvinceID_TaxType (StateProvinceID, TaxType)"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StateProvinceID", DbType:="int NOT NULL")>  _
	Public Property StateProvinceID() As Integer
		Get
			Return Me._StateProvinceID
		End Get
		Set
			If ((Me._StateProvinceID = value)  _
						= false) Then
				If Me._StateProvince.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._StateProvinceID = value
				Me.SendPropertyChanged("StateProvinceID")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.TaxType: 1 = Tax applied to retail transactions, 2 = Tax applied to wholesale transactions, 3 = Tax applied to all sales (retail and wholesale) transactions."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_SalesTaxRate_StateProvinceID_TaxType (StateProvinceID, TaxType)"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaxType", DbType:="tinyint NOT NULL")>  _
	Public Property TaxType() As Byte
		Get
			Return Me._TaxType
		End Get
		Set
			If ((Me._TaxType = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._TaxType = value
				Me.SendPropertyChanged("TaxType")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.TaxRate: Tax rate amount."),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaxRate", DbType:="smallmoney NOT NULL")>  _
	Public Property TaxRate() As Decimal
		Get
			Return Me._TaxRate
		End Get
		Set
			If ((Me._TaxRate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._TaxRate = value
				Me.SendPropertyChanged("TaxRate")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.Name: Tax rate description."),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to support a merge replication sample."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_SalesTaxRate_rowguid (rowguid)"),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true)>  _
	Public Property Rowguid() As System.Guid
		Get
			Return Me._Rowguid
		End Get
		Set
			If ((Me._Rowguid = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Rowguid = value
				Me.SendPropertyChanged("Rowguid")
			End If
		End Set
	End Property
	
	<Global.System.ComponentModel.Description("Sales.SalesTaxRate.ModifiedDate: Date and time the record was last updated."),  _
	 Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true)>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="StateProvince_SalesTaxRate", Storage:="_StateProvince", ThisKey:="StateProvinceID", OtherKey:="Id", IsForeignKey:=true)>  _
	Public Property StateProvince() As StateProvince
		Get
			Return Me._StateProvince.Entity
		End Get
		Set
			Dim previousValue As StateProvince = Me._StateProvince.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._StateProvince.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._StateProvince.Entity = Nothing
					previousValue.SalesTaxRates.Remove(Me)
				End If
				Me._StateProvince.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.SalesTaxRates.Add(Me)
					Me._StateProvinceID = value.Id
				Else
					Me._StateProvinceID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("StateProvince")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
