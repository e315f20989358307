<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmexhibit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.panexhibit = New System.Windows.Forms.Panel()
        Me.picexhibit = New System.Windows.Forms.PictureBox()
        Me.lbltime = New System.Windows.Forms.Label()
        Me.butclose = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panexhibit.SuspendLayout()
        CType(Me.picexhibit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panexhibit
        '
        Me.panexhibit.AutoScroll = True
        Me.panexhibit.Controls.Add(Me.picexhibit)
        Me.panexhibit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panexhibit.Name = "panexhibit"
        Me.panexhibit.TabIndex = 0
        '
        'picexhibit
        '
        Me.picexhibit.Location = New System.Drawing.Point(0, 0)
        Me.picexhibit.Name = "picexhibit"
        Me.picexhibit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picexhibit.TabStop = False
        '
        'lbltime
        '
        Me.lbltime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbltime.AutoSize = True
        Me.lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltime.Name = "lbltime"
        Me.lbltime.Size = New System.Drawing.Size(39, 16)
        Me.lbltime.TabIndex = 1
        Me.lbltime.Text = "Time"
        '
        'butclose
        '
        Me.butclose.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.butclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(86, 29)
        Me.butclose.TabIndex = 2
        Me.butclose.Text = "&Close"
        Me.butclose.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.panexhibit, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbltime, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.butclose, 1, 1)
        Me.TableLayoutPanel1.SetColumnSpan(Me.panexhibit, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'frmexhibit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmexhibit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exhibit"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.panexhibit.ResumeLayout(False)
        Me.panexhibit.PerformLayout()
        CType(Me.picexhibit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panexhibit As System.Windows.Forms.Panel
    Friend WithEvents picexhibit As System.Windows.Forms.PictureBox
    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents butclose As System.Windows.Forms.Button
End Class
