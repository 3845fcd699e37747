Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.Xml.Linq


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DatabaseLog"),  _
 Global.System.ComponentModel.DescriptionAttribute("dbo.DatabaseLog: Audit table tracking all DDL changes made to the AdventureWorks databa"& _ 
 "se. Data is captured by the database trigger ddlDatabaseTriggerLog."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_DatabaseLog"& _ 
 "_DatabaseLogID (DatabaseLogID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"[Heap Table] ()")>  _
Partial Public Class DatabaseLog
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _Id As Integer
	
	Private _PostTime As Date
	
	Private _DatabaseUser As String
	
	Private _Event1 As String
	
	Private _Schema As String
	
	Private _Object1 As String
	
	Private _Tsql As String
	
	Private _XmlEvent As XElement
	
	#Region "Extensibility Method Definitions"
	Partial Private Sub OnLoaded()
	End Sub
	Partial Private Sub OnValidate(action As System.Data.Linq.ChangeAction)
	End Sub
	Partial Private Sub OnCreated()
	End Sub
	Partial Private Sub OnIdChanging(value As Integer)
	End Sub
	Partial Private Sub OnIdChanged()
	End Sub
	Partial Private Sub OnPostTimeChanging(value As Date)
	End Sub
	Partial Private Sub OnPostTimeChanged()
	End Sub
	Partial Private Sub OnDatabaseUserChanging(value As String)
	End Sub
	Partial Private Sub OnDatabaseUserChanged()
	End Sub
	Partial Private Sub OnEvent1Changing(value As String)
	End Sub
	Partial Private Sub OnEvent1Changed()
	End Sub
	Partial Private Sub OnSchemaChanging(value As String)
	End Sub
	Partial Private Sub OnSchemaChanged()
	End Sub
	Partial Private Sub OnObject1Changing(value As String)
	End Sub
	Partial Private Sub OnObject1Changed()
	End Sub
	Partial Private Sub OnTsqlChanging(value As String)
	End Sub
	Partial Private Sub OnTsqlChanged()
	End Sub
	Partial Private Sub OnXmlEventChanging(value As XElement)
	End Sub
	Partial Private Sub OnXmlEventChanged()
	End Sub
	#End Region
	
	Public Sub New()
		MyBase.New
		Me.OnCreated
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="DatabaseLogID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
	 Global.System.ComponentModel.DescriptionAttribute("dbo.DatabaseLog.DatabaseLogID: Primary key for DatabaseLog records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_DatabaseLog_DatabaseLogID (DatabaseLogID)")>  _
	Public Property Id() As Integer
		Get
			Return Me._Id
		End Get
		Set
			If ((Me._Id = value)  _
						= false) Then
				Me.OnIdChanging(value)
				Me.SendPropertyChanging
				Me._Id = value
				Me.SendPropertyChanged("Id")
				Me.OnIdChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PostTime", DbType:="datetime NOT NULL"),  _
	 Global.System.ComponentModel.DescriptionAttribute("dbo.DatabaseLog.PostTime: The date and time the DDL change occurred.")>  _
	Public Property PostTime() As Date
		Get
			Return Me._PostTime
		End Get
		Set
			If ((Me._PostTime = value)  _
						= false) Then
				Me.OnPostTimeChanging(value)
				Me.SendPropertyChanging
				Me._PostTime = value
				Me.SendPropertyChanged("PostTime")
				Me.OnPostTimeChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DatabaseUser", DbType:="nvarchar(128) NOT NULL", CanBeNull:=false),  _
	 Global.System.ComponentModel.DescriptionAttribute("dbo.DatabaseLog.DatabaseUser: The user who implemented the DDL change.")>  _
	Public Property DatabaseUser() As String
		Get
			Return Me._DatabaseUser
		End Get
		Set
			If (String.Equals(Me._DatabaseUser, value) = false) Then
				Me.OnDatabaseUserChanging(value)
				Me.SendPropertyChanging
				Me._DatabaseUser = value
				Me.SendPropertyChanged("DatabaseUser")
				Me.OnDatabaseUserChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="Event", Storage:="_Event1", DbType:="nvarchar(128) NOT NULL", CanBeNull:=false),  _
	 Global.System.ComponentModel.DescriptionAttribute("dbo.DatabaseLog.Event: The type of DDL statement that was executed.")>  _
	Public Property Event1() As String
		Get
			Return Me._Event1
		End Get
		Set
			If (String.Equals(Me._Event1, value) = false) Then
				Me.OnEvent1Changing(value)
				Me.SendPropertyChanging
				Me._Event1 = value
				Me.SendPropertyChanged("Event1")
				Me.OnEvent1Changed
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Schema]", Storage:="_Schema", DbType:="nvarchar(128)"),  _
	 Global.System.ComponentModel.DescriptionAttribute("dbo.DatabaseLog.[Schema]")>  _
	Public Property Schema() As String
		Get
			Return Me._Schema
		End Get
		Set
			If (String.Equals(Me._Schema, value) = false) Then
				Me.OnSchemaChanging(value)
				Me.SendPropertyChanging
				Me._Schema = value
				Me.SendPropertyChanged("Schema")
				Me.OnSchemaChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Object]", Storage:="_Object1", DbType:="nvarchar(128)"),  _
	 Global.System.ComponentModel.DescriptionAttribute("dbo.DatabaseLog.[Object]")>  _
	Public Property Object1() As String
		Get
			Return Me._Object1
		End Get
		Set
			If (String.Equals(Me._Object1, value) = false) Then
				Me.OnObject1Changing(value)
				Me.SendPropertyChanging
				Me._Object1 = value
				Me.SendPropertyChanged("Object1")
				Me.OnObject1Changed
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="TSQL", Storage:="_Tsql", DbType:="nvarchar(max) NOT NULL", CanBeNull:=false),  _
	 Global.System.ComponentModel.DescriptionAttribute("dbo.DatabaseLog.TSQL: The exact Transact-SQL statement that was executed.")>  _
	Public Property Tsql() As String
		Get
			Return Me._Tsql
		End Get
		Set
			If (String.Equals(Me._Tsql, value) = false) Then
				Me.OnTsqlChanging(value)
				Me.SendPropertyChanging
				Me._Tsql = value
				Me.SendPropertyChanged("Tsql")
				Me.OnTsqlChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XmlEvent", DbType:="xml NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never),  _
	 Global.System.ComponentModel.DescriptionAttribute("dbo.DatabaseLog.XmlEvent: The raw XML data generated by database trigger.")>  _
	Public Property XmlEvent() As XElement
		Get
			Return Me._XmlEvent
		End Get
		Set
			If (XElement.Equals(Me._XmlEvent, value) = false) Then
				Me.OnXmlEventChanging(value)
				Me.SendPropertyChanging
				Me._XmlEvent = value
				Me.SendPropertyChanged("XmlEvent")
				Me.OnXmlEventChanged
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
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
