<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Open_file
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Open_file))
        Me.select_cm0102 = New System.Windows.Forms.Label()
        Me.Path = New System.Windows.Forms.TextBox()
        Me.Browse = New System.Windows.Forms.Button()
        Me.go = New System.Windows.Forms.Button()
        Me.Open_folder = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'select_cm0102
        '
        Me.select_cm0102.AutoSize = True
        Me.select_cm0102.Location = New System.Drawing.Point(12, 9)
        Me.select_cm0102.Name = "select_cm0102"
        Me.select_cm0102.Size = New System.Drawing.Size(118, 13)
        Me.select_cm0102.TabIndex = 1
        Me.select_cm0102.Text = "Select CM MAIN folder:"
        '
        'Path
        '
        Me.Path.Location = New System.Drawing.Point(15, 25)
        Me.Path.Name = "Path"
        Me.Path.Size = New System.Drawing.Size(196, 20)
        Me.Path.TabIndex = 2
        '
        'Browse
        '
        Me.Browse.Location = New System.Drawing.Point(217, 25)
        Me.Browse.Name = "Browse"
        Me.Browse.Size = New System.Drawing.Size(75, 23)
        Me.Browse.TabIndex = 3
        Me.Browse.Text = "Browse"
        Me.Browse.UseVisualStyleBackColor = True
        '
        'go
        '
        Me.go.Location = New System.Drawing.Point(101, 51)
        Me.go.Name = "go"
        Me.go.Size = New System.Drawing.Size(75, 23)
        Me.go.TabIndex = 4
        Me.go.Text = "Set settings"
        Me.go.UseVisualStyleBackColor = True
        '
        'Open_file
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 77)
        Me.Controls.Add(Me.go)
        Me.Controls.Add(Me.Browse)
        Me.Controls.Add(Me.Path)
        Me.Controls.Add(Me.select_cm0102)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Open_file"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Evlavo Patch Addon"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents select_cm0102 As System.Windows.Forms.Label
    Friend WithEvents Path As System.Windows.Forms.TextBox
    Friend WithEvents Browse As System.Windows.Forms.Button
    Friend WithEvents go As System.Windows.Forms.Button
    Friend WithEvents Open_folder As System.Windows.Forms.FolderBrowserDialog
End Class
