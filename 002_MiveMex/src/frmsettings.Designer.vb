<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsettings))
        Me.grpexamoption = New System.Windows.Forms.GroupBox()
        Me.lblmin = New System.Windows.Forms.Label()
        Me.txtexamduration = New System.Windows.Forms.TextBox()
        Me.lblexamduration = New System.Windows.Forms.Label()
        Me.chkrandans = New System.Windows.Forms.CheckBox()
        Me.chkrandques = New System.Windows.Forms.CheckBox()
        Me.grpquesoption = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdocustques = New System.Windows.Forms.RadioButton()
        Me.butclearincorrectques = New System.Windows.Forms.Button()
        Me.txtstartfrom = New System.Windows.Forms.TextBox()
        Me.rdoincorrectques = New System.Windows.Forms.RadioButton()
        Me.butclearbookmark = New System.Windows.Forms.Button()
        Me.lblstartfrom = New System.Windows.Forms.Label()
        Me.rdoselallques = New System.Windows.Forms.RadioButton()
        Me.rdobookmarkques = New System.Windows.Forms.RadioButton()
        Me.lbltotalques = New System.Windows.Forms.Label()
        Me.rdoselectnoofques = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnoofques = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnufile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexamsim = New System.Windows.Forms.ToolStripMenuItem()
        Me.LearnModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuoption = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageSavedResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudiscl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucontents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuregister = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabout = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.butnext = New System.Windows.Forms.Button()
        Me.butback = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpexamoption.SuspendLayout()
        Me.grpquesoption.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpexamoption
        '
        Me.grpexamoption.BackColor = System.Drawing.Color.GhostWhite
        Me.grpexamoption.Controls.Add(Me.lblmin)
        Me.grpexamoption.Controls.Add(Me.txtexamduration)
        Me.grpexamoption.Controls.Add(Me.lblexamduration)
        Me.grpexamoption.Controls.Add(Me.chkrandans)
        Me.grpexamoption.Controls.Add(Me.chkrandques)
        Me.grpexamoption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpexamoption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpexamoption.Location = New System.Drawing.Point(38, 88)
        Me.grpexamoption.Name = "grpexamoption"
        Me.grpexamoption.Size = New System.Drawing.Size(625, 99)
        Me.grpexamoption.TabIndex = 0
        Me.grpexamoption.TabStop = False
        Me.grpexamoption.Text = "Exam Options"
        '
        'lblmin
        '
        Me.lblmin.AutoSize = True
        Me.lblmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmin.Location = New System.Drawing.Point(237, 77)
        Me.lblmin.Name = "lblmin"
        Me.lblmin.Size = New System.Drawing.Size(29, 16)
        Me.lblmin.TabIndex = 4
        Me.lblmin.Text = "min"
        '
        'txtexamduration
        '
        Me.txtexamduration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexamduration.Location = New System.Drawing.Point(174, 71)
        Me.txtexamduration.Name = "txtexamduration"
        Me.txtexamduration.Size = New System.Drawing.Size(52, 22)
        Me.txtexamduration.TabIndex = 3
        '
        'lblexamduration
        '
        Me.lblexamduration.AutoSize = True
        Me.lblexamduration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexamduration.Location = New System.Drawing.Point(32, 71)
        Me.lblexamduration.Name = "lblexamduration"
        Me.lblexamduration.Size = New System.Drawing.Size(129, 16)
        Me.lblexamduration.TabIndex = 2
        Me.lblexamduration.Text = "Duration of the exam"
        '
        'chkrandans
        '
        Me.chkrandans.AutoSize = True
        Me.chkrandans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrandans.Location = New System.Drawing.Point(219, 30)
        Me.chkrandans.Name = "chkrandans"
        Me.chkrandans.Size = New System.Drawing.Size(150, 20)
        Me.chkrandans.TabIndex = 1
        Me.chkrandans.Text = "Randomize Answers"
        Me.chkrandans.UseVisualStyleBackColor = True
        '
        'chkrandques
        '
        Me.chkrandques.AutoSize = True
        Me.chkrandques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrandques.Location = New System.Drawing.Point(35, 30)
        Me.chkrandques.Name = "chkrandques"
        Me.chkrandques.Size = New System.Drawing.Size(159, 20)
        Me.chkrandques.TabIndex = 0
        Me.chkrandques.Text = "Randomize Questions"
        Me.chkrandques.UseVisualStyleBackColor = True
        '
        'grpquesoption
        '
        Me.grpquesoption.BackColor = System.Drawing.Color.GhostWhite
        Me.grpquesoption.Controls.Add(Me.TableLayoutPanel2)
        Me.grpquesoption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpquesoption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpquesoption.Location = New System.Drawing.Point(38, 193)
        Me.grpquesoption.Name = "grpquesoption"
        Me.grpquesoption.Size = New System.Drawing.Size(625, 192)
        Me.grpquesoption.TabIndex = 1
        Me.grpquesoption.TabStop = False
        Me.grpquesoption.Text = "Question Options"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(619, 171)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdocustques)
        Me.Panel2.Controls.Add(Me.butclearincorrectques)
        Me.Panel2.Controls.Add(Me.txtstartfrom)
        Me.Panel2.Controls.Add(Me.rdoincorrectques)
        Me.Panel2.Controls.Add(Me.butclearbookmark)
        Me.Panel2.Controls.Add(Me.lblstartfrom)
        Me.Panel2.Controls.Add(Me.rdoselallques)
        Me.Panel2.Controls.Add(Me.rdobookmarkques)
        Me.Panel2.Controls.Add(Me.lbltotalques)
        Me.Panel2.Controls.Add(Me.rdoselectnoofques)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtnoofques)
        Me.Panel2.Location = New System.Drawing.Point(8, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(608, 162)
        Me.Panel2.TabIndex = 0
        '
        'rdocustques
        '
        Me.rdocustques.AutoSize = True
        Me.rdocustques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdocustques.Location = New System.Drawing.Point(22, 136)
        Me.rdocustques.Name = "rdocustques"
        Me.rdocustques.Size = New System.Drawing.Size(177, 20)
        Me.rdocustques.TabIndex = 3
        Me.rdocustques.TabStop = True
        Me.rdocustques.Text = "Customize questions only"
        Me.rdocustques.UseVisualStyleBackColor = True
        '
        'butclearincorrectques
        '
        Me.butclearincorrectques.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.butclearincorrectques.BackColor = System.Drawing.SystemColors.Control
        Me.butclearincorrectques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butclearincorrectques.Location = New System.Drawing.Point(263, 75)
        Me.butclearincorrectques.Name = "butclearincorrectques"
        Me.butclearincorrectques.Size = New System.Drawing.Size(52, 26)
        Me.butclearincorrectques.TabIndex = 13
        Me.butclearincorrectques.Text = "Clear"
        Me.butclearincorrectques.UseVisualStyleBackColor = False
        '
        'txtstartfrom
        '
        Me.txtstartfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstartfrom.Location = New System.Drawing.Point(460, 106)
        Me.txtstartfrom.Name = "txtstartfrom"
        Me.txtstartfrom.Size = New System.Drawing.Size(53, 22)
        Me.txtstartfrom.TabIndex = 8
        '
        'rdoincorrectques
        '
        Me.rdoincorrectques.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rdoincorrectques.AutoSize = True
        Me.rdoincorrectques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoincorrectques.Location = New System.Drawing.Point(22, 76)
        Me.rdoincorrectques.Name = "rdoincorrectques"
        Me.rdoincorrectques.Size = New System.Drawing.Size(207, 20)
        Me.rdoincorrectques.TabIndex = 12
        Me.rdoincorrectques.TabStop = True
        Me.rdoincorrectques.Text = "Select incorrect questions only"
        Me.rdoincorrectques.UseVisualStyleBackColor = True
        '
        'butclearbookmark
        '
        Me.butclearbookmark.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.butclearbookmark.BackColor = System.Drawing.SystemColors.Control
        Me.butclearbookmark.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butclearbookmark.Location = New System.Drawing.Point(263, 42)
        Me.butclearbookmark.Name = "butclearbookmark"
        Me.butclearbookmark.Size = New System.Drawing.Size(52, 26)
        Me.butclearbookmark.TabIndex = 11
        Me.butclearbookmark.Text = "Clear"
        Me.butclearbookmark.UseVisualStyleBackColor = False
        '
        'lblstartfrom
        '
        Me.lblstartfrom.AutoSize = True
        Me.lblstartfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstartfrom.Location = New System.Drawing.Point(369, 109)
        Me.lblstartfrom.Name = "lblstartfrom"
        Me.lblstartfrom.Size = New System.Drawing.Size(85, 16)
        Me.lblstartfrom.TabIndex = 7
        Me.lblstartfrom.Text = "Starting from:"
        '
        'rdoselallques
        '
        Me.rdoselallques.AutoSize = True
        Me.rdoselallques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoselallques.Location = New System.Drawing.Point(22, 14)
        Me.rdoselallques.Name = "rdoselallques"
        Me.rdoselallques.Size = New System.Drawing.Size(163, 20)
        Me.rdoselallques.TabIndex = 0
        Me.rdoselallques.TabStop = True
        Me.rdoselallques.Text = "Select all the questions"
        Me.rdoselallques.UseVisualStyleBackColor = True
        '
        'rdobookmarkques
        '
        Me.rdobookmarkques.AutoSize = True
        Me.rdobookmarkques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdobookmarkques.Location = New System.Drawing.Point(22, 44)
        Me.rdobookmarkques.Name = "rdobookmarkques"
        Me.rdobookmarkques.Size = New System.Drawing.Size(233, 20)
        Me.rdobookmarkques.TabIndex = 1
        Me.rdobookmarkques.TabStop = True
        Me.rdobookmarkques.Text = "Select bookmarked questions only"
        Me.rdobookmarkques.UseVisualStyleBackColor = True
        '
        'lbltotalques
        '
        Me.lbltotalques.AutoSize = True
        Me.lbltotalques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalques.Location = New System.Drawing.Point(330, 109)
        Me.lbltotalques.Name = "lbltotalques"
        Me.lbltotalques.Size = New System.Drawing.Size(33, 16)
        Me.lbltotalques.TabIndex = 6
        Me.lbltotalques.Text = "total"
        '
        'rdoselectnoofques
        '
        Me.rdoselectnoofques.AutoSize = True
        Me.rdoselectnoofques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoselectnoofques.Location = New System.Drawing.Point(22, 108)
        Me.rdoselectnoofques.Name = "rdoselectnoofques"
        Me.rdoselectnoofques.Size = New System.Drawing.Size(193, 20)
        Me.rdoselectnoofques.TabIndex = 2
        Me.rdoselectnoofques.TabStop = True
        Me.rdoselectnoofques.Text = "Select number of questions :"
        Me.rdoselectnoofques.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(305, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "of"
        '
        'txtnoofques
        '
        Me.txtnoofques.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnoofques.Location = New System.Drawing.Point(263, 106)
        Me.txtnoofques.Name = "txtnoofques"
        Me.txtnoofques.Size = New System.Drawing.Size(37, 22)
        Me.txtnoofques.TabIndex = 4
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile, Me.mnuoption, Me.mnuhelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(701, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnufile
        '
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuexamsim, Me.mnuexit})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(37, 20)
        Me.mnufile.Text = "File"
        '
        'mnuexamsim
        '
        Me.mnuexamsim.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LearnModeToolStripMenuItem})
        Me.mnuexamsim.Enabled = False
        Me.mnuexamsim.Name = "mnuexamsim"
        Me.mnuexamsim.Size = New System.Drawing.Size(156, 22)
        Me.mnuexamsim.Text = "Exam Simulator"
        '
        'LearnModeToolStripMenuItem
        '
        Me.LearnModeToolStripMenuItem.Name = "LearnModeToolStripMenuItem"
        Me.LearnModeToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.LearnModeToolStripMenuItem.Text = "Learn Mode"
        '
        'mnuexit
        '
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.Size = New System.Drawing.Size(156, 22)
        Me.mnuexit.Text = "Exit"
        '
        'mnuoption
        '
        Me.mnuoption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageSavedResultsToolStripMenuItem})
        Me.mnuoption.Name = "mnuoption"
        Me.mnuoption.Size = New System.Drawing.Size(61, 20)
        Me.mnuoption.Text = "Options"
        '
        'ManageSavedResultsToolStripMenuItem
        '
        Me.ManageSavedResultsToolStripMenuItem.Enabled = False
        Me.ManageSavedResultsToolStripMenuItem.Name = "ManageSavedResultsToolStripMenuItem"
        Me.ManageSavedResultsToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ManageSavedResultsToolStripMenuItem.Text = "Manage Saved Results"
        '
        'mnuhelp
        '
        Me.mnuhelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnudiscl, Me.mnucontents, Me.mnuregister, Me.mnuabout})
        Me.mnuhelp.Name = "mnuhelp"
        Me.mnuhelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuhelp.Text = "Help"
        '
        'mnudiscl
        '
        Me.mnudiscl.Name = "mnudiscl"
        Me.mnudiscl.Size = New System.Drawing.Size(129, 22)
        Me.mnudiscl.Text = "Disclaimer"
        '
        'mnucontents
        '
        Me.mnucontents.Name = "mnucontents"
        Me.mnucontents.Size = New System.Drawing.Size(129, 22)
        Me.mnucontents.Text = "Contents"
        '
        'mnuregister
        '
        Me.mnuregister.Name = "mnuregister"
        Me.mnuregister.Size = New System.Drawing.Size(129, 22)
        Me.mnuregister.Text = "Register"
        '
        'mnuabout
        '
        Me.mnuabout.Name = "mnuabout"
        Me.mnuabout.Size = New System.Drawing.Size(129, 22)
        Me.mnuabout.Text = "About"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "Help\Examsim.chm")
        '
        'butnext
        '
        Me.butnext.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.butnext.BackColor = System.Drawing.SystemColors.Control
        Me.butnext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butnext.Location = New System.Drawing.Point(536, 5)
        Me.butnext.Name = "butnext"
        Me.butnext.Size = New System.Drawing.Size(86, 29)
        Me.butnext.TabIndex = 3
        Me.butnext.Text = "&Next"
        Me.butnext.UseVisualStyleBackColor = False
        '
        'butback
        '
        Me.butback.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.butback.BackColor = System.Drawing.SystemColors.Control
        Me.butback.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butback.Location = New System.Drawing.Point(444, 5)
        Me.butback.Name = "butback"
        Me.butback.Size = New System.Drawing.Size(86, 29)
        Me.butback.TabIndex = 2
        Me.butback.Text = "&Previous"
        Me.butback.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.PictureBox1, 3)
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(695, 79)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grpexamoption, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grpquesoption, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(701, 448)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.butnext)
        Me.Panel1.Controls.Add(Me.butback)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(38, 391)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(625, 37)
        Me.Panel1.TabIndex = 6
        '
        'frmsettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(701, 472)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(717, 510)
        Me.Name = "frmsettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.grpexamoption.ResumeLayout(False)
        Me.grpexamoption.PerformLayout()
        Me.grpquesoption.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpexamoption As System.Windows.Forms.GroupBox
    Friend WithEvents grpquesoption As System.Windows.Forms.GroupBox
    Friend WithEvents butback As System.Windows.Forms.Button
    Friend WithEvents butnext As System.Windows.Forms.Button
    Friend WithEvents lblmin As System.Windows.Forms.Label
    Friend WithEvents txtexamduration As System.Windows.Forms.TextBox
    Friend WithEvents lblexamduration As System.Windows.Forms.Label
    Friend WithEvents chkrandans As System.Windows.Forms.CheckBox
    Friend WithEvents chkrandques As System.Windows.Forms.CheckBox
    Friend WithEvents rdocustques As System.Windows.Forms.RadioButton
    Friend WithEvents rdoselectnoofques As System.Windows.Forms.RadioButton
    Friend WithEvents rdobookmarkques As System.Windows.Forms.RadioButton
    Friend WithEvents rdoselallques As System.Windows.Forms.RadioButton
    Friend WithEvents txtnoofques As System.Windows.Forms.TextBox
    Friend WithEvents lblstartfrom As System.Windows.Forms.Label
    Friend WithEvents lbltotalques As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtstartfrom As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnufile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexamsim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuoption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuhelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudiscl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnucontents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuregister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LearnModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageSavedResultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuabout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents butclearincorrectques As System.Windows.Forms.Button
    Friend WithEvents rdoincorrectques As System.Windows.Forms.RadioButton
    Friend WithEvents butclearbookmark As System.Windows.Forms.Button
End Class
