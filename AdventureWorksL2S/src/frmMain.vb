''' <summary>
''' Saves the typed connection string into application settings, runs the sample queries, then
''' reports completion.
''' </summary>
Public Class frmMain

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        My.Settings("AdventureWorksConnectionString") = txtConnectString.Text
        SampleQueries.RunSampleQueries()
        MessageBox.Show("Done!")
    End Sub
End Class
