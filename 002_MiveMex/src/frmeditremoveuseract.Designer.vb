<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmeditremoveuseract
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmeditremoveuseract))
        Me.lbleditdel = New System.Windows.Forms.Label()
        Me.butclose = New System.Windows.Forms.Button()
        Me.dgeditremuseract = New System.Windows.Forms.DataGridView()
        Me.butedit = New System.Windows.Forms.Button()
        Me.butdelete = New System.Windows.Forms.Button()
        CType(Me.dgeditremuseract, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbleditdel
        '
        Me.lbleditdel.AutoSize = True
        Me.lbleditdel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbleditdel.Location = New System.Drawing.Point(37, 9)
        Me.lbleditdel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbleditdel.Name = "lbleditdel"
        Me.lbleditdel.Size = New System.Drawing.Size(470, 32)
        Me.lbleditdel.TabIndex = 0
        Me.lbleditdel.Text = "Please click edit to update the candidate details  or  delete to remove the user " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "account permanently"
        '
        'butclose
        '
        Me.butclose.BackColor = System.Drawing.SystemColors.Control
        Me.butclose.Location = New System.Drawing.Point(421, 282)
        Me.butclose.Margin = New System.Windows.Forms.Padding(4)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(86, 29)
        Me.butclose.TabIndex = 2
        Me.butclose.Text = "&Cancel"
        Me.butclose.UseVisualStyleBackColor = False
        '
        'dgeditremuseract
        '
        Me.dgeditremuseract.AllowUserToAddRows = False
        Me.dgeditremuseract.AllowUserToDeleteRows = False
        Me.dgeditremuseract.BackgroundColor = System.Drawing.Color.GhostWhite
        Me.dgeditremuseract.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgeditremuseract.Location = New System.Drawing.Point(40, 58)
        Me.dgeditremuseract.Name = "dgeditremuseract"
        Me.dgeditremuseract.Size = New System.Drawing.Size(467, 180)
        Me.dgeditremuseract.TabIndex = 3
        '
        'butedit
        '
        Me.butedit.BackColor = System.Drawing.SystemColors.Control
        Me.butedit.Location = New System.Drawing.Point(236, 282)
        Me.butedit.Name = "butedit"
        Me.butedit.Size = New System.Drawing.Size(86, 29)
        Me.butedit.TabIndex = 4
        Me.butedit.Text = "&Edit"
        Me.butedit.UseVisualStyleBackColor = False
        '
        'butdelete
        '
        Me.butdelete.BackColor = System.Drawing.SystemColors.Control
        Me.butdelete.Location = New System.Drawing.Point(328, 282)
        Me.butdelete.Name = "butdelete"
        Me.butdelete.Size = New System.Drawing.Size(86, 29)
        Me.butdelete.TabIndex = 5
        Me.butdelete.Text = "&Delete"
        Me.butdelete.UseVisualStyleBackColor = False
        '
        'frmeditremoveuseract
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(582, 334)
        Me.Controls.Add(Me.butdelete)
        Me.Controls.Add(Me.butedit)
        Me.Controls.Add(Me.dgeditremuseract)
        Me.Controls.Add(Me.butclose)
        Me.Controls.Add(Me.lbleditdel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditremoveuseract"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit/Remove user account"
        CType(Me.dgeditremuseract, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbleditdel As System.Windows.Forms.Label
    Friend WithEvents butclose As System.Windows.Forms.Button
    Friend WithEvents dgeditremuseract As System.Windows.Forms.DataGridView
    Friend WithEvents butedit As System.Windows.Forms.Button
    Friend WithEvents butdelete As System.Windows.Forms.Button
End Class
