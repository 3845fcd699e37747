' Maps rows of Production.Document, covering a file's title, name, extension, revision, approval
' data and full contents as a binary column, and lists the ProductDocument rows that reference it
' through an EntitySet. Each scalar setter compares first; only on a difference does it raise
' PropertyChanging, store the value and raise PropertyChanged with the property name. Id and
' ModifiedDate are produced by the database and copied back after saves. The ProductDocuments set
' calls back into this class on each add or remove, so a linked ProductDocument's Document
' reference follows its membership in the set.
Option Strict On
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.Document"),
 Global.System.ComponentModel.Description("Production.Document: Product maintenance documents." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Document_DocumentID (DocumentID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Document_FileName_Revision (FileName, Revision)")> _
Public Class Document
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' Reused for every changing notification; the empty name means listeners are told that the
    ''' document is changing, not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    Private _Id As Integer
    Private _Title As String
    Private _FileName As String
    Private _FileExtension As String
    Private _Revision As String
    Private _ChangeNumber As Integer
    Private _Status As Byte
    Private _Summary As String
    Private _Document1 As Binary
    Private _ModifiedDate As Date
    Private _ProductDocuments As EntitySet(Of ProductDocument)
    Public Sub New()
        MyBase.New()
        ' The attach and detach callbacks run on each Add and Remove of the set, keeping each
        ' ProductDocument's Document reference in step with the collection.
        Me._ProductDocuments = New EntitySet(Of ProductDocument)(AddressOf Me.attach_ProductDocuments, AddressOf Me.detach_ProductDocuments)
    End Sub
    ''' <summary>
    ''' DocumentID is an identity column; AutoSync.OnInsert copies the generated value into Id after
    ''' insert, so a new document reads 0 until saved.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="DocumentID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),
     Global.System.ComponentModel.Description("Production.Document.DocumentID: Primary key for Document records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Document_DocumentID (DocumentID)")> _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Integer)
            If ((Me._Id = value) <> True) Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Title", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),
     Global.System.ComponentModel.Description("Production.Document.Title: Title of the document.")> _
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Title, value) <> True) Then
                Me.SendPropertyChanging
                Me._Title = value
                Me.SendPropertyChanged("Title")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Together with Revision this forms a unique key in the table, so two rows may share a
    ''' FileName only if their Revision values differ.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FileName", DbType:="nvarchar(400) NOT NULL", CanBeNull:=false),
     Global.System.ComponentModel.Description("Production.Document.FileName: Directory path and file name of the document" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Document_FileName_Revision (FileName, Revision)")> _
    Public Property FileName() As String
        Get
            Return Me._FileName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._FileName, value) <> True) Then
                Me.SendPropertyChanging
                Me._FileName = value
                Me.SendPropertyChanged("FileName")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FileExtension", DbType:="nvarchar(8) NOT NULL", CanBeNull:=false),
     Global.System.ComponentModel.Description("Production.Document.FileExtension: File extension indicating the document type. For example, .d" &
                                                  "oc or .txt.")> _
    Public Property FileExtension() As String
        Get
            Return Me._FileExtension
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._FileExtension, value) <> True) Then
                Me.SendPropertyChanging
                Me._FileExtension = value
                Me.SendPropertyChanged("FileExtension")
            End If
        End Set
    End Property
    ''' <summary>
    ''' nchar(5) is fixed width, so values read back from the database are padded with spaces to
    ''' five characters. The ordinal String.Equals check then treats an unpadded string such as "1"
    ''' as a change.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Revision", DbType:="nchar(5) NOT NULL", CanBeNull:=false),
     Global.System.ComponentModel.Description("Production.Document.Revision: Revision number of the document. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Document_FileName_Revision (FileName, Revision)")> _
    Public Property Revision() As String
        Get
            Return Me._Revision
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Revision, value) <> True) Then
                Me.SendPropertyChanging
                Me._Revision = value
                Me.SendPropertyChanged("Revision")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Plain integer column with no range check here; any Integer is accepted and sent as is.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ChangeNumber", DbType:="int NOT NULL"),
     Global.System.ComponentModel.Description("Production.Document.ChangeNumber: Engineering change approval number.")> _
    Public Property ChangeNumber() As Integer
        Get
            Return Me._ChangeNumber
        End Get
        Set(ByVal value As Integer)
            If ((Me._ChangeNumber = value) <> True) Then
                Me.SendPropertyChanging
                Me._ChangeNumber = value
                Me.SendPropertyChanged("ChangeNumber")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Byte matches the tinyint column, so values are limited to 0 through 255 by the type itself.
    ''' The setter does not restrict them to the codes listed in the description.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Status", DbType:="tinyint NOT NULL"),
     Global.System.ComponentModel.Description("Production.Document.Status: 1 = Pending approval, 2 = Approved, 3 = Obsolete")> _
    Public Property Status() As Byte
        Get
            Return Me._Status
        End Get
        Set(ByVal value As Byte)
            If ((Me._Status = value) <> True) Then
                Me.SendPropertyChanging
                Me._Status = value
                Me.SendPropertyChanged("Status")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Mapped to DocumentSummary and, unlike the other text columns, not declared NOT NULL, so
    ''' Nothing is a valid stored value. String.Equals treats two Nothing values as equal.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="DocumentSummary", Storage:="_Summary", DbType:="nvarchar(max)"),
     Global.System.ComponentModel.Description("Production.Document.DocumentSummary: Document abstract.")> _
    Public Property Summary() As String
        Get
            Return Me._Summary
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Summary, value) <> True) Then
                Me.SendPropertyChanging
                Me._Summary = value
                Me.SendPropertyChanged("Summary")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Mapped to the Document column. UpdateCheck.Never leaves this large binary out of the
    ''' optimistic concurrency comparison on update, so a concurrent change to the file contents
    ''' alone does not raise a conflict.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="Document", Storage:="_Document1", DbType:="varbinary(max)", UpdateCheck:=UpdateCheck.Never),
     Global.System.ComponentModel.Description("Production.Document.Document: Complete document.")> _
    Public Property Document1() As Binary
        Get
            Return Me._Document1
        End Get
        Set(ByVal value As Binary)
            ' Object.Equals handles Nothing on either side and otherwise defers to Binary's own
            ' Equals, which compares the bytes. Assigning a new Binary with identical content
            ' therefore raises no notifications.
            If (Object.Equals(Me._Document1, value) <> True) Then
                Me.SendPropertyChanging
                Me._Document1 = value
                Me.SendPropertyChanged("Document1")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Database-generated and refreshed after every insert and update, so a locally assigned
    ''' timestamp does not survive a save.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),
     Global.System.ComponentModel.Description("Production.Document.ModifiedDate: Date and time the record was last updated.")> _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal value As Date)
            If ((Me._ModifiedDate = value) <> True) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_ProductDocument", Storage:="_ProductDocuments", ThisKey:="Id", OtherKey:="DocumentID")> _
    Public Property ProductDocuments() As EntitySet(Of ProductDocument)
        Get
            Return Me._ProductDocuments
        End Get
        Set(ByVal value As EntitySet(Of ProductDocument))
            ' Assign refills the existing set rather than replacing the field, so the callbacks
            ' passed in the constructor keep firing for later edits.
            Me._ProductDocuments.Assign(value)
        End Set
    End Property
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Called before every field write and before each collection callback, so listeners see the
    ''' document as changing before any of its state moves.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    ''' <summary>
    ''' When a ProductDocument is added to the set, the document first signals that it is changing,
    ''' then the child's Document reference is pointed at this object.
    ''' </summary>
    Private Sub attach_ProductDocuments(ByVal entity As ProductDocument)
        Me.SendPropertyChanging
        entity.Document = Me
    End Sub
    ''' <summary>
    ''' A ProductDocument removed from the set has its Document reference set to Nothing after the
    ''' same changing notification.
    ''' </summary>
    Private Sub detach_ProductDocuments(ByVal entity As ProductDocument)
        Me.SendPropertyChanging
        entity.Document = CType(Nothing, Document)
    End Sub
End Class
