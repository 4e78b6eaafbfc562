Namespace MzStartUpManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.KryptonManager1 = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me.components)
        Me.KryptonListBox1 = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPanel2 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonHeaderGroup1 = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.KryptonLinkLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLinkLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLinkLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLinkLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLinkLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLinkLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLinkLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLinkLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel2.SuspendLayout()
        CType(Me.KryptonHeaderGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonHeaderGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonHeaderGroup1.Panel.SuspendLayout()
        Me.KryptonHeaderGroup1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader4})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(174, 59)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(514, 304)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 9
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 186
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Path"
        Me.ColumnHeader4.Width = 268
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator6, Me.ToolStripMenuItem2, Me.ToolStripMenuItem4, Me.ToolStripSeparator5, Me.ToolStripMenuItem5, Me.ToolStripMenuItem3, Me.ToolStripMenuItem6})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(143, 148)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.Go
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem1.Text = "Refresh"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(139, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.Spell_Checking
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem2.Text = "Enable"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.Error2
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem4.Text = "Delete"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(139, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = My.Resources.Resources.Update
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem5.Text = "Run"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.Documents___Settings_Folder
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem3.Text = "Open folder"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = My.Resources.Resources.Internet_Explorer
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripMenuItem6.Text = "Google it!"
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList2.TransparentColor = System.Drawing.Color.White
        '
        'KryptonManager1
        '
        Me.KryptonManager1.GlobalPaletteMode = CType(6, ComponentFactory.Krypton.Toolkit.PaletteModeManager)
        '
        'KryptonListBox1
        '
        Me.KryptonListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonListBox1.HorizontalScrollbar = True
        Me.KryptonListBox1.Location = New System.Drawing.Point(231, 368)
        Me.KryptonListBox1.Name = "KryptonListBox1"
        Me.KryptonListBox1.PaletteMode = CType(3, ComponentFactory.Krypton.Toolkit.PaletteMode)
        Me.KryptonListBox1.Size = New System.Drawing.Size(457, 84)
        Me.KryptonListBox1.TabIndex = 13
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonPanel1.Controls.Add(Me.Label1)
        Me.KryptonPanel1.Controls.Add(Me.KryptonLinkLabel1)
        Me.KryptonPanel1.Controls.Add(Me.PictureBox2)
        Me.KryptonPanel1.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel1.Location = New System.Drawing.Point(-1, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = CType(0, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel1.Size = New System.Drawing.Size(700, 50)
        Me.KryptonPanel1.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1.Location = New System.Drawing.Point(612, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Version 2.2"
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonLinkLabel1.LabelStyle = CType(2, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(497, 27)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(183, 19)
        Me.KryptonLinkLabel1.TabIndex = 2
        Me.KryptonLinkLabel1.Text = "Website: http://www.startuptools.example"
        Me.KryptonLinkLabel1.Values.ExtraText = ""
        Me.KryptonLinkLabel1.Values.Image = Nothing
        Me.KryptonLinkLabel1.Values.Text = "Website: http://www.startuptools.example"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.Engine
        Me.PictureBox2.Location = New System.Drawing.Point(11, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(38, 38)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = CType(3, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel1.Location = New System.Drawing.Point(54, 8)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(315, 28)
        Me.KryptonLabel1.TabIndex = 0
        Me.KryptonLabel1.Text = "Gartalin StartUp Manager"
        Me.KryptonLabel1.Values.ExtraText = " by Jordan Example"
        Me.KryptonLabel1.Values.Image = Nothing
        Me.KryptonLabel1.Values.Text = "Gartalin StartUp Manager"
        '
        'KryptonPanel2
        '
        Me.KryptonPanel2.Controls.Add(Me.KryptonHeaderGroup1)
        Me.KryptonPanel2.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel2.Controls.Add(Me.KryptonListBox1)
        Me.KryptonPanel2.Controls.Add(Me.ListView1)
        Me.KryptonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel2.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel2.Name = "KryptonPanel2"
        Me.KryptonPanel2.PanelBackStyle = CType(55, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel2.Size = New System.Drawing.Size(694, 457)
        Me.KryptonPanel2.TabIndex = 16
        '
        'KryptonHeaderGroup1
        '
        Me.KryptonHeaderGroup1.Location = New System.Drawing.Point(7, 59)
        Me.KryptonHeaderGroup1.Name = "KryptonHeaderGroup1"
        '
        'KryptonHeaderGroup1.Panel
        '
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.KryptonLinkLabel9)
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.KryptonLinkLabel8)
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.KryptonLinkLabel7)
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.KryptonLinkLabel6)
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.KryptonLinkLabel5)
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.KryptonLinkLabel4)
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.KryptonLinkLabel3)
        Me.KryptonHeaderGroup1.Panel.Controls.Add(Me.KryptonLinkLabel2)
        Me.KryptonHeaderGroup1.Size = New System.Drawing.Size(161, 342)
        Me.KryptonHeaderGroup1.TabIndex = 14
        Me.KryptonHeaderGroup1.Text = "  Tasks"
        Me.KryptonHeaderGroup1.ValuesPrimary.Description = ""
        Me.KryptonHeaderGroup1.ValuesPrimary.Heading = "  Tasks"
        Me.KryptonHeaderGroup1.ValuesPrimary.Image = My.Resources.Resources.GoLtrHS
        Me.KryptonHeaderGroup1.ValuesSecondary.Description = ""
        Me.KryptonHeaderGroup1.ValuesSecondary.Heading = "Right click, for qick menu"
        Me.KryptonHeaderGroup1.ValuesSecondary.Image = Nothing
        '
        'KryptonLinkLabel9
        '
        Me.KryptonLinkLabel9.LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLinkLabel9.Location = New System.Drawing.Point(12, 199)
        Me.KryptonLinkLabel9.Name = "KryptonLinkLabel9"
        Me.KryptonLinkLabel9.Size = New System.Drawing.Size(74, 21)
        Me.KryptonLinkLabel9.TabIndex = 7
        Me.KryptonLinkLabel9.Text = "Google it!"
        Me.KryptonLinkLabel9.Values.ExtraText = ""
        Me.KryptonLinkLabel9.Values.Image = My.Resources.Resources.Internet_Explorer
        Me.KryptonLinkLabel9.Values.Text = "Google it!"
        '
        'KryptonLinkLabel8
        '
        Me.KryptonLinkLabel8.LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLinkLabel8.Location = New System.Drawing.Point(12, 239)
        Me.KryptonLinkLabel8.Name = "KryptonLinkLabel8"
        Me.KryptonLinkLabel8.Size = New System.Drawing.Size(98, 21)
        Me.KryptonLinkLabel8.TabIndex = 6
        Me.KryptonLinkLabel8.Text = "Add new entry"
        Me.KryptonLinkLabel8.Values.ExtraText = ""
        Me.KryptonLinkLabel8.Values.Image = My.Resources.Resources.Add_Item
        Me.KryptonLinkLabel8.Values.Text = "Add new entry"
        '
        'KryptonLinkLabel7
        '
        Me.KryptonLinkLabel7.LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLinkLabel7.Location = New System.Drawing.Point(12, 169)
        Me.KryptonLinkLabel7.Name = "KryptonLinkLabel7"
        Me.KryptonLinkLabel7.Size = New System.Drawing.Size(85, 21)
        Me.KryptonLinkLabel7.TabIndex = 5
        Me.KryptonLinkLabel7.Text = "Open folder"
        Me.KryptonLinkLabel7.Values.ExtraText = ""
        Me.KryptonLinkLabel7.Values.Image = My.Resources.Resources.Documents___Settings_Folder
        Me.KryptonLinkLabel7.Values.Text = "Open folder"
        '
        'KryptonLinkLabel6
        '
        Me.KryptonLinkLabel6.LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLinkLabel6.Location = New System.Drawing.Point(12, 140)
        Me.KryptonLinkLabel6.Name = "KryptonLinkLabel6"
        Me.KryptonLinkLabel6.Size = New System.Drawing.Size(91, 21)
        Me.KryptonLinkLabel6.TabIndex = 4
        Me.KryptonLinkLabel6.Text = "Run program"
        Me.KryptonLinkLabel6.Values.ExtraText = ""
        Me.KryptonLinkLabel6.Values.Image = My.Resources.Resources.Update
        Me.KryptonLinkLabel6.Values.Text = "Run program"
        '
        'KryptonLinkLabel5
        '
        Me.KryptonLinkLabel5.LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLinkLabel5.Location = New System.Drawing.Point(12, 106)
        Me.KryptonLinkLabel5.Name = "KryptonLinkLabel5"
        Me.KryptonLinkLabel5.Size = New System.Drawing.Size(107, 21)
        Me.KryptonLinkLabel5.TabIndex = 3
        Me.KryptonLinkLabel5.Text = "Delete this entry"
        Me.KryptonLinkLabel5.Values.ExtraText = ""
        Me.KryptonLinkLabel5.Values.Image = My.Resources.Resources.Error2
        Me.KryptonLinkLabel5.Values.Text = "Delete this entry"
        '
        'KryptonLinkLabel4
        '
        Me.KryptonLinkLabel4.LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLinkLabel4.Location = New System.Drawing.Point(12, 77)
        Me.KryptonLinkLabel4.Name = "KryptonLinkLabel4"
        Me.KryptonLinkLabel4.Size = New System.Drawing.Size(111, 21)
        Me.KryptonLinkLabel4.TabIndex = 2
        Me.KryptonLinkLabel4.Text = "Disable this entry"
        Me.KryptonLinkLabel4.Values.ExtraText = ""
        Me.KryptonLinkLabel4.Values.Image = My.Resources.Resources.Remove_Item
        Me.KryptonLinkLabel4.Values.Text = "Disable this entry"
        '
        'KryptonLinkLabel3
        '
        Me.KryptonLinkLabel3.LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLinkLabel3.Location = New System.Drawing.Point(12, 48)
        Me.KryptonLinkLabel3.Name = "KryptonLinkLabel3"
        Me.KryptonLinkLabel3.Size = New System.Drawing.Size(108, 21)
        Me.KryptonLinkLabel3.TabIndex = 1
        Me.KryptonLinkLabel3.Text = "Enable this entry"
        Me.KryptonLinkLabel3.Values.ExtraText = ""
        Me.KryptonLinkLabel3.Values.Image = My.Resources.Resources.Spell_Checking
        Me.KryptonLinkLabel3.Values.Text = "Enable this entry"
        '
        'KryptonLinkLabel2
        '
        Me.KryptonLinkLabel2.LabelStyle = CType(4, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLinkLabel2.Location = New System.Drawing.Point(12, 13)
        Me.KryptonLinkLabel2.Name = "KryptonLinkLabel2"
        Me.KryptonLinkLabel2.Size = New System.Drawing.Size(117, 21)
        Me.KryptonLinkLabel2.TabIndex = 0
        Me.KryptonLinkLabel2.Text = "Refresh startup list"
        Me.KryptonLinkLabel2.Values.ExtraText = ""
        Me.KryptonLinkLabel2.Values.Image = My.Resources.Resources.Go
        Me.KryptonLinkLabel2.Values.Text = "Refresh startup list"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(186, 369)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(694, 457)
        Me.Controls.Add(Me.KryptonPanel1)
        Me.Controls.Add(Me.KryptonPanel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Gartalin StartUp Manager"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonPanel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel2.ResumeLayout(False)
        CType(Me.KryptonHeaderGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup1.Panel.ResumeLayout(False)
        Me.KryptonHeaderGroup1.Panel.PerformLayout()
        CType(Me.KryptonHeaderGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonHeaderGroup1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KryptonManager1 As ComponentFactory.Krypton.Toolkit.KryptonManager
    Private WithEvents KryptonListBox1 As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Private WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Private WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLinkLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonPanel2 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonHeaderGroup1 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents KryptonLinkLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLinkLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLinkLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLinkLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLinkLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLinkLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLinkLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents KryptonLinkLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
