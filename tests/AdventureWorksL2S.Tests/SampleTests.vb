Imports System.IO.Compression
Imports System.Xml
Imports AdventureWorksL2S
Imports Garbelio.LinqToSQL.Profiler

''' <summary>
''' These tests run against a live database, reached through the connection string set in the
''' constructor.
''' </summary>
Public Class SampleTests

    ''' <summary>
    ''' Frame files are searched for under the user's Documents folder, including subfolders.
    ''' </summary>
    Private Shared ReadOnly SamplesFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "L2SProfiler", "Samples")

    ''' <summary>
    ''' The test framework builds a new instance per test, so the settings entry is rewritten before
    ''' each one. The environment variable, when set, overrides the local default.
    ''' </summary>
    Public Sub New()
        ' The connect string that the form's box would hand on, pointing at the SQL Server stand-in.
        Global.AdventureWorksL2S.My.MySettings.Default("AdventureWorksConnectionString") = If(Environment.GetEnvironmentVariable("STANDIN_CONNECTION"),
            "Data Source=127.0.0.1,1433;Initial Catalog=AdventureWorks;User ID=tests;Password=tests")
    End Sub

    Private Shared Function Frames() As String()
        ' A missing folder yields an empty array, so the before-and-after comparison still works
        ' on a first run.
        If Not Directory.Exists(SamplesFolder) Then Return New String() {}
        Return Directory.GetFiles(SamplesFolder, "frame_*.L2SProfiler", SearchOption.AllDirectories)
    End Function

    <Fact>
    Public Sub TheSampleQueriesWriteOneFrameEachWithItsTableReads()
        ' Taken before the queries run, so only files that appear afterwards are counted.
        Dim before = Frames()
        SampleQueries.RunSampleQueries()

        ' The samples log asynchronously, so the frames may land a little after the queries end.
        Dim written As String() = {}
        ' Polls at most 100 times, 100 ms apart, for about 10 seconds in all. It stops early once
        ' five new files exist.
        For i = 1 To 100
            written = Frames().Except(before).ToArray()
            If written.Length >= 5 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Exactly five are expected, so extra frames fail the test as well.
        Assert.Equal(5, written.Length)
        For Each file In written
            Dim frame As New XmlDocument()
            ' Each frame is gzip-compressed XML and is read through the decompressing stream.
            Using gz As New GZipStream(IO.File.OpenRead(file), CompressionMode.Decompress)
                frame.Load(gz)
            End Using
            Assert.NotEmpty(frame.GetElementsByTagName("TableRead").Cast(Of XmlElement)())
            ' Each frame must have a companion file named by appending ".sqlplan".
            Assert.True(IO.File.Exists(file & ".sqlplan"))
        Next
    End Sub

    <Fact>
    Public Sub TheContextProfilesOnlyWhenAskedAndDisposingEndsIt()
        Using plain As New AdventureWorksDataContext(False)
            Assert.Null(plain.GetActiveProfiler())
        End Using

        Dim profiled As New AdventureWorksDataContext(True)
        Assert.NotNull(profiled.GetActiveProfiler())
        Assert.False(profiled.DeferredLoadingEnabled)
        profiled.Dispose()
        Assert.Null(profiled.GetActiveProfiler())
    End Sub

    <Fact>
    Public Sub AKeyCannotChangeOnItsOwnOnceItsReferenceIsAssigned()
        ' The object initializer assigns both references, which marks them as loaded or assigned.
        Dim product As New Product() With {.ProductModel = New ProductModel(), .ProductSubcategory = New ProductSubcategory()}
        ' With the reference assigned, setting the key directly must throw rather than let the key
        ' and the object disagree.
        Assert.Throws(Of Data.Linq.ForeignKeyReferenceAlreadyHasValueException)(Sub() product.ModelID = 5)
        Assert.Throws(Of Data.Linq.ForeignKeyReferenceAlreadyHasValueException)(Sub() product.SubcategoryID = 5)
    End Sub

End Class
