<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Save = New System.Windows.Forms.Button
        Me.league_structures_cbx = New System.Windows.Forms.CheckBox
        Me.Uninstall = New System.Windows.Forms.Button
        Me.league_names_cbx = New System.Windows.Forms.CheckBox
        Me.foreign_restrictions = New System.Windows.Forms.CheckBox
        Me.B_teams = New System.Windows.Forms.CheckBox
        Me.MLS_names = New System.Windows.Forms.CheckBox
        Me.subs_cbx = New System.Windows.Forms.CheckBox
        Me.Montenegro_cbx = New System.Windows.Forms.CheckBox
        Me.Australia_cbx = New System.Windows.Forms.CheckBox
        Me.Deduction_cbx = New System.Windows.Forms.CheckBox
        Me.Select_all_cbx = New System.Windows.Forms.CheckBox
        Me.Fixture_date_cbx = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Save
        '
        Me.Save.Location = New System.Drawing.Point(65, 190)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(75, 23)
        Me.Save.TabIndex = 9
        Me.Save.Text = "Apply"
        Me.Save.UseVisualStyleBackColor = True
        '
        'league_structures_cbx
        '
        Me.league_structures_cbx.AutoSize = True
        Me.league_structures_cbx.Checked = True
        Me.league_structures_cbx.CheckState = System.Windows.Forms.CheckState.Checked
        Me.league_structures_cbx.Enabled = False
        Me.league_structures_cbx.Location = New System.Drawing.Point(30, 40)
        Me.league_structures_cbx.Name = "league_structures_cbx"
        Me.league_structures_cbx.Size = New System.Drawing.Size(143, 17)
        Me.league_structures_cbx.TabIndex = 10
        Me.league_structures_cbx.Text = "Modify league structures"
        Me.league_structures_cbx.UseVisualStyleBackColor = True
        '
        'Uninstall
        '
        Me.Uninstall.Location = New System.Drawing.Point(165, 190)
        Me.Uninstall.Name = "Uninstall"
        Me.Uninstall.Size = New System.Drawing.Size(75, 23)
        Me.Uninstall.TabIndex = 13
        Me.Uninstall.Text = "Uninstall"
        Me.Uninstall.UseVisualStyleBackColor = True
        '
        'league_names_cbx
        '
        Me.league_names_cbx.AutoSize = True
        Me.league_names_cbx.Location = New System.Drawing.Point(30, 70)
        Me.league_names_cbx.Name = "league_names_cbx"
        Me.league_names_cbx.Size = New System.Drawing.Size(128, 17)
        Me.league_names_cbx.TabIndex = 14
        Me.league_names_cbx.Text = "Modify league names"
        Me.league_names_cbx.UseVisualStyleBackColor = True
        '
        'foreign_restrictions
        '
        Me.foreign_restrictions.AutoSize = True
        Me.foreign_restrictions.Location = New System.Drawing.Point(30, 100)
        Me.foreign_restrictions.Name = "foreign_restrictions"
        Me.foreign_restrictions.Size = New System.Drawing.Size(143, 17)
        Me.foreign_restrictions.TabIndex = 15
        Me.foreign_restrictions.Text = "Modify player restrictions"
        Me.foreign_restrictions.UseVisualStyleBackColor = True
        '
        'B_teams
        '
        Me.B_teams.AutoSize = True
        Me.B_teams.Location = New System.Drawing.Point(30, 130)
        Me.B_teams.Name = "B_teams"
        Me.B_teams.Size = New System.Drawing.Size(88, 17)
        Me.B_teams.TabIndex = 16
        Me.B_teams.Text = "Add B teams"
        Me.B_teams.UseVisualStyleBackColor = True
        '
        'MLS_names
        '
        Me.MLS_names.AutoSize = True
        Me.MLS_names.Location = New System.Drawing.Point(30, 160)
        Me.MLS_names.Name = "MLS_names"
        Me.MLS_names.Size = New System.Drawing.Size(144, 17)
        Me.MLS_names.TabIndex = 17
        Me.MLS_names.Text = "Modify MLS team names"
        Me.MLS_names.UseVisualStyleBackColor = True
        '
        'subs_cbx
        '
        Me.subs_cbx.AutoSize = True
        Me.subs_cbx.Location = New System.Drawing.Point(180, 40)
        Me.subs_cbx.Name = "subs_cbx"
        Me.subs_cbx.Size = New System.Drawing.Size(84, 17)
        Me.subs_cbx.TabIndex = 18
        Me.subs_cbx.Text = "Modify subs"
        Me.subs_cbx.UseVisualStyleBackColor = True
        '
        'Montenegro_cbx
        '
        Me.Montenegro_cbx.AutoSize = True
        Me.Montenegro_cbx.Location = New System.Drawing.Point(180, 70)
        Me.Montenegro_cbx.Name = "Montenegro_cbx"
        Me.Montenegro_cbx.Size = New System.Drawing.Size(107, 17)
        Me.Montenegro_cbx.TabIndex = 19
        Me.Montenegro_cbx.Text = "Add Montenegro"
        Me.Montenegro_cbx.UseVisualStyleBackColor = True
        '
        'Australia_cbx
        '
        Me.Australia_cbx.AutoSize = True
        Me.Australia_cbx.Location = New System.Drawing.Point(180, 100)
        Me.Australia_cbx.Name = "Australia_cbx"
        Me.Australia_cbx.Size = New System.Drawing.Size(133, 17)
        Me.Australia_cbx.TabIndex = 20
        Me.Australia_cbx.Text = "Move Australia to Asia"
        Me.Australia_cbx.UseVisualStyleBackColor = True
        '
        'Deduction_cbx
        '
        Me.Deduction_cbx.AutoSize = True
        Me.Deduction_cbx.Location = New System.Drawing.Point(180, 130)
        Me.Deduction_cbx.Name = "Deduction_cbx"
        Me.Deduction_cbx.Size = New System.Drawing.Size(107, 17)
        Me.Deduction_cbx.TabIndex = 21
        Me.Deduction_cbx.Text = "Points deduction"
        Me.Deduction_cbx.UseVisualStyleBackColor = True
        '
        'Select_all_cbx
        '
        Me.Select_all_cbx.AutoSize = True
        Me.Select_all_cbx.Location = New System.Drawing.Point(120, 10)
        Me.Select_all_cbx.Name = "Select_all_cbx"
        Me.Select_all_cbx.Size = New System.Drawing.Size(72, 17)
        Me.Select_all_cbx.TabIndex = 22
        Me.Select_all_cbx.Text = "Select All"
        Me.Select_all_cbx.UseVisualStyleBackColor = True
        '
        'Fixture_date_cbx
        '
        Me.Fixture_date_cbx.AutoSize = True
        Me.Fixture_date_cbx.Location = New System.Drawing.Point(180, 160)
        Me.Fixture_date_cbx.Name = "Fixture_date_cbx"
        Me.Fixture_date_cbx.Size = New System.Drawing.Size(119, 17)
        Me.Fixture_date_cbx.TabIndex = 23
        Me.Fixture_date_cbx.Text = "Modify fixture dates"
        Me.Fixture_date_cbx.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 218)
        Me.Controls.Add(Me.Fixture_date_cbx)
        Me.Controls.Add(Me.Select_all_cbx)
        Me.Controls.Add(Me.Deduction_cbx)
        Me.Controls.Add(Me.Australia_cbx)
        Me.Controls.Add(Me.Montenegro_cbx)
        Me.Controls.Add(Me.subs_cbx)
        Me.Controls.Add(Me.MLS_names)
        Me.Controls.Add(Me.B_teams)
        Me.Controls.Add(Me.foreign_restrictions)
        Me.Controls.Add(Me.league_names_cbx)
        Me.Controls.Add(Me.Uninstall)
        Me.Controls.Add(Me.league_structures_cbx)
        Me.Controls.Add(Me.Save)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Evlavo Patch Addon"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Save As System.Windows.Forms.Button
    Friend WithEvents league_structures_cbx As System.Windows.Forms.CheckBox
    Friend WithEvents Uninstall As System.Windows.Forms.Button
    Friend WithEvents league_names_cbx As System.Windows.Forms.CheckBox
    Friend WithEvents foreign_restrictions As System.Windows.Forms.CheckBox
    Friend WithEvents B_teams As System.Windows.Forms.CheckBox
    Friend WithEvents MLS_names As System.Windows.Forms.CheckBox
    Friend WithEvents subs_cbx As System.Windows.Forms.CheckBox
    Friend WithEvents Montenegro_cbx As System.Windows.Forms.CheckBox
    Friend WithEvents Australia_cbx As System.Windows.Forms.CheckBox
    Friend WithEvents Deduction_cbx As System.Windows.Forms.CheckBox
    Friend WithEvents Select_all_cbx As System.Windows.Forms.CheckBox
    Friend WithEvents Fixture_date_cbx As System.Windows.Forms.CheckBox

End Class
