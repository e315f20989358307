<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcandresults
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcandresults))
        Me.lblcandres = New System.Windows.Forms.Label
        Me.dgcandres = New System.Windows.Forms.DataGridView
        Me.lblview = New System.Windows.Forms.Label
        Me.butview = New System.Windows.Forms.Button
        Me.butsendrep = New System.Windows.Forms.Button
        Me.butclose = New System.Windows.Forms.Button
        CType(Me.dgcandres, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblcandres
        '
        Me.lblcandres.AutoSize = True
        Me.lblcandres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcandres.ForeColor = System.Drawing.Color.DimGray
        Me.lblcandres.Location = New System.Drawing.Point(211, 9)
        Me.lblcandres.Name = "lblcandres"
        Me.lblcandres.Size = New System.Drawing.Size(135, 16)
        Me.lblcandres.TabIndex = 0
        Me.lblcandres.Text = "Candidate Results"
        '
        'dgcandres
        '
        Me.dgcandres.AllowUserToAddRows = False
        Me.dgcandres.AllowUserToDeleteRows = False
        Me.dgcandres.BackgroundColor = System.Drawing.Color.GhostWhite
        Me.dgcandres.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgcandres.Location = New System.Drawing.Point(30, 39)
        Me.dgcandres.Name = "dgcandres"
        Me.dgcandres.ReadOnly = True
        Me.dgcandres.Size = New System.Drawing.Size(492, 168)
        Me.dgcandres.TabIndex = 1
        '
        'lblview
        '
        Me.lblview.AutoSize = True
        Me.lblview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblview.Location = New System.Drawing.Point(27, 270)
        Me.lblview.Name = "lblview"
        Me.lblview.Size = New System.Drawing.Size(428, 13)
        Me.lblview.TabIndex = 2
        Me.lblview.Text = "Note : Please click ""view"" to view the consolidated test results of the particula" & _
            "r candidate"
        '
        'butview
        '
        Me.butview.BackColor = System.Drawing.SystemColors.Control
        Me.butview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butview.Location = New System.Drawing.Point(304, 225)
        Me.butview.Name = "butview"
        Me.butview.Size = New System.Drawing.Size(106, 29)
        Me.butview.TabIndex = 3
        Me.butview.Text = "&View"
        Me.butview.UseVisualStyleBackColor = False
        '
        'butsendrep
        '
        Me.butsendrep.BackColor = System.Drawing.SystemColors.Control
        Me.butsendrep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsendrep.Location = New System.Drawing.Point(55, 225)
        Me.butsendrep.Name = "butsendrep"
        Me.butsendrep.Size = New System.Drawing.Size(106, 29)
        Me.butsendrep.TabIndex = 4
        Me.butsendrep.Text = "&Send Report"
        Me.butsendrep.UseVisualStyleBackColor = False
        '
        'butclose
        '
        Me.butclose.BackColor = System.Drawing.SystemColors.Control
        Me.butclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butclose.Location = New System.Drawing.Point(416, 225)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(106, 29)
        Me.butclose.TabIndex = 5
        Me.butclose.Text = "&Close"
        Me.butclose.UseVisualStyleBackColor = False
        '
        'frmcandresults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(553, 301)
        Me.Controls.Add(Me.butclose)
        Me.Controls.Add(Me.butsendrep)
        Me.Controls.Add(Me.butview)
        Me.Controls.Add(Me.lblview)
        Me.Controls.Add(Me.dgcandres)
        Me.Controls.Add(Me.lblcandres)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcandresults"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Candidate Reports"
        CType(Me.dgcandres, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblcandres As System.Windows.Forms.Label
    Friend WithEvents dgcandres As System.Windows.Forms.DataGridView
    Friend WithEvents lblview As System.Windows.Forms.Label
    Friend WithEvents butview As System.Windows.Forms.Button
    Friend WithEvents butsendrep As System.Windows.Forms.Button
    Friend WithEvents butclose As System.Windows.Forms.Button
End Class
