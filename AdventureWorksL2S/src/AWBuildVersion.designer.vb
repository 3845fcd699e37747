Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.AWBuildVersion"),  _
 Description("dbo.AWBuildVersion: Current version number of the AdventureWorks sample database. " & _ 
        vbCrLf & "Indexes:" & _ 
        vbCrLf & "PK_AWBuildVersion_SystemInformationID (SystemInformationID)")>  _
Public Class AWBuildVersion
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _SystemInformationID As Byte

    Private _DatabaseVersion As String

    Private _VersionDate As Date

    Private _ModifiedDate As Date
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SystemInformationID", AutoSync:=AutoSync.OnInsert, DbType:="tinyint NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
     Description("dbo.AWBuildVersion.SystemInformationID: Primary key for AWBuildVersion records." & _ 
            vbCrLf & "PK_AWBuildVersion_SystemInformationID (SystemInformationID)")>  _
    Public Property SystemInformationID() As Byte
        Get
            Return Me._SystemInformationID
        End Get
        Set
            If (Me._SystemInformationID <> value) Then
                Me.SendPropertyChanging
                Me._SystemInformationID = value
                Me.SendPropertyChanged("SystemInformationID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Database Version]", Storage:="_DatabaseVersion", DbType:="nvarchar(25) NOT NULL", CanBeNull:=false),  _
     Description("dbo.AWBuildVersion.[Database Version]: Version number of the database in 9.yy.mm" & _ 
            ".dd.00 format.")>  _
    Public Property DatabaseVersion() As String
        Get
            Return Me._DatabaseVersion
        End Get
        Set
            If (String.Equals(Me._DatabaseVersion, value) = false) Then
                Me.SendPropertyChanging
                Me._DatabaseVersion = value
                Me.SendPropertyChanged("DatabaseVersion")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VersionDate", DbType:="datetime NOT NULL"),  _
     Description("dbo.AWBuildVersion.VersionDate: Date and time the record was last updated.")>  _
    Public Property VersionDate() As Date
        Get
            Return Me._VersionDate
        End Get
        Set
            If (Date.Compare(Me._VersionDate, value) <> 0) Then
                Me.SendPropertyChanging
                Me._VersionDate = value
                Me.SendPropertyChanged("VersionDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Description("dbo.AWBuildVersion.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            If (Date.Compare(Me._ModifiedDate, value) <> 0) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me,emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
