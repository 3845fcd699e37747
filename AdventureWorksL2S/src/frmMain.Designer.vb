<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lblConnectString = New System.Windows.Forms.Label
        Me.txtConnectString = New System.Windows.Forms.TextBox
        Me.btnTest = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblConnectString
        '
        Me.lblConnectString.AutoSize = True
        Me.lblConnectString.Location = New System.Drawing.Point(12, 15)
        Me.lblConnectString.Name = "lblConnectString"
        Me.lblConnectString.Size = New System.Drawing.Size(88, 15)
        Me.lblConnectString.TabIndex = 5
        Me.lblConnectString.Text = "Connect string:"
        '
        'txtConnectString
        '
        Me.txtConnectString.Location = New System.Drawing.Point(106, 12)
        Me.txtConnectString.Name = "txtConnectString"
        Me.txtConnectString.Size = New System.Drawing.Size(516, 23)
        Me.txtConnectString.TabIndex = 4
        Me.txtConnectString.Text = "Data Source=(local);Initial Catalog=AdventureWorks;Integrated Security=True"
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(207, 68)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(225, 70)
        Me.btnTest.TabIndex = 3
        Me.btnTest.Text = "Test!"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(634, 172)
        Me.Controls.Add(Me.lblConnectString)
        Me.Controls.Add(Me.txtConnectString)
        Me.Controls.Add(Me.btnTest)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Garbelio Linq-to-SQL Profiler Sample Project"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblConnectString As System.Windows.Forms.Label
    Private WithEvents txtConnectString As System.Windows.Forms.TextBox
    Private WithEvents btnTest As System.Windows.Forms.Button

End Class
