<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisualBrowser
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
    Me.components = New System.ComponentModel.Container
    Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Folders", System.Windows.Forms.HorizontalAlignment.Left)
    Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Bmp", System.Windows.Forms.HorizontalAlignment.Left)
    Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Gif", System.Windows.Forms.HorizontalAlignment.Left)
    Dim ListViewGroup4 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Jpg", System.Windows.Forms.HorizontalAlignment.Left)
    Dim ListViewGroup5 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Xif", System.Windows.Forms.HorizontalAlignment.Left)
    Dim ListViewGroup6 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Png", System.Windows.Forms.HorizontalAlignment.Left)
    Dim ListViewGroup7 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Tif", System.Windows.Forms.HorizontalAlignment.Left)
    Dim ListViewGroup8 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("tga", System.Windows.Forms.HorizontalAlignment.Left)
    Dim ListViewGroup9 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Volumes", System.Windows.Forms.HorizontalAlignment.Left)
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VisualBrowser))
    Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
    Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
    Me.PictureBox2 = New System.Windows.Forms.PictureBox
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.PictureBox9 = New System.Windows.Forms.PictureBox
    Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
    Me.PictureBox4 = New System.Windows.Forms.PictureBox
    Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
    Me.PictureBox3 = New System.Windows.Forms.PictureBox
    Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
    Me.Label1 = New System.Windows.Forms.Label
    Me.Panel2 = New System.Windows.Forms.Panel
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.Panel3 = New System.Windows.Forms.Panel
    Me.PictureBox8 = New System.Windows.Forms.PictureBox
    Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
    Me.PictureBox7 = New System.Windows.Forms.PictureBox
    Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
    Me.PictureBox5 = New System.Windows.Forms.PictureBox
    Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
    Me.PictureBox6 = New System.Windows.Forms.PictureBox
    Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
    Me.Label2 = New System.Windows.Forms.Label
    Me.PictureBox1 = New System.Windows.Forms.PictureBox
    Me.PictureBox11 = New System.Windows.Forms.PictureBox
    Me.PictureBox10 = New System.Windows.Forms.PictureBox
    Me.HardDriveImage = New System.Windows.Forms.PictureBox
    Me.CantLoadImage = New System.Windows.Forms.PictureBox
    Me.ListView1 = New System.Windows.Forms.ListView
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
    Me.ToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
    Me.AddCurrentPathAsFavorite = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
    Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
    Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
    Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox
    Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
    Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
    Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
    Me.LargeIconToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.SmallIconToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.TileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.ListToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
    Me.ShowGroupsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
    Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
    Me.ReloadThumbnailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
    Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox
    Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
    Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripDropDownButton
    Me.LargeIconToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.SmallIconToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.TileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.DetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
    Me.ShowGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ConvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
    Me.PathToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
    Me.ToolStripContainer1.ContentPanel.SuspendLayout()
    Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
    Me.ToolStripContainer1.SuspendLayout()
    CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SplitContainer1.Panel1.SuspendLayout()
    Me.SplitContainer1.Panel2.SuspendLayout()
    Me.SplitContainer1.SuspendLayout()
    Me.TableLayoutPanel1.SuspendLayout()
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel1.SuspendLayout()
    CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel2.SuspendLayout()
    Me.Panel3.SuspendLayout()
    CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.HardDriveImage, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.CantLoadImage, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ToolStrip1.SuspendLayout()
    Me.ContextMenuStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'ToolStripContainer1
    '
    '
    'ToolStripContainer1.BottomToolStripPanel
    '
    Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
    '
    'ToolStripContainer1.ContentPanel
    '
    Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.SplitContainer1)
    Me.ToolStripContainer1.ContentPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(945, 526)
    Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStripContainer1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.ToolStripContainer1.Name = "ToolStripContainer1"
    Me.ToolStripContainer1.Size = New System.Drawing.Size(945, 578)
    Me.ToolStripContainer1.TabIndex = 0
    Me.ToolStripContainer1.Text = "ToolStripContainer1"
    '
    'ToolStripContainer1.TopToolStripPanel
    '
    Me.ToolStripContainer1.TopToolStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
    Me.ToolStripContainer1.TopToolStripPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripContainer1.TopToolStripPanel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.ToolStripContainer1.TopToolStripPanel.Margin = New System.Windows.Forms.Padding(2)
    Me.ToolStripContainer1.TopToolStripPanel.Padding = New System.Windows.Forms.Padding(4)
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
    Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
    Me.StatusStrip1.Name = "StatusStrip1"
    Me.StatusStrip1.Size = New System.Drawing.Size(945, 22)
    Me.StatusStrip1.TabIndex = 0
    '
    'SplitContainer1
    '
    Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
    Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
    Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.SplitContainer1.Name = "SplitContainer1"
    '
    'SplitContainer1.Panel1
    '
    Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
    Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox1)
    '
    'SplitContainer1.Panel2
    '
    Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox11)
    Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox10)
    Me.SplitContainer1.Panel2.Controls.Add(Me.HardDriveImage)
    Me.SplitContainer1.Panel2.Controls.Add(Me.CantLoadImage)
    Me.SplitContainer1.Panel2.Controls.Add(Me.ListView1)
    Me.SplitContainer1.Size = New System.Drawing.Size(945, 526)
    Me.SplitContainer1.SplitterDistance = 149
    Me.SplitContainer1.TabIndex = 0
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.AutoScroll = True
    Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.TableLayoutPanel1.ColumnCount = 1
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.PictureBox2, 0, 3)
    Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 1)
    Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
    Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(8, 10, 8, 10)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(8, 10, 8, 10)
    Me.TableLayoutPanel1.RowCount = 4
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 172.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 123.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(149, 526)
    Me.TableLayoutPanel1.TabIndex = 2
    '
    'PictureBox2
    '
    Me.PictureBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.PictureBox2.Location = New System.Drawing.Point(11, 451)
    Me.PictureBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PictureBox2.Name = "PictureBox2"
    Me.PictureBox2.Size = New System.Drawing.Size(110, 94)
    Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
    Me.PictureBox2.TabIndex = 1
    Me.PictureBox2.TabStop = False
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.Panel1.Controls.Add(Me.PictureBox9)
    Me.Panel1.Controls.Add(Me.LinkLabel7)
    Me.Panel1.Controls.Add(Me.PictureBox4)
    Me.Panel1.Controls.Add(Me.LinkLabel2)
    Me.Panel1.Controls.Add(Me.PictureBox3)
    Me.Panel1.Controls.Add(Me.LinkLabel1)
    Me.Panel1.Controls.Add(Me.Label1)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Panel1.Location = New System.Drawing.Point(11, 14)
    Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(110, 134)
    Me.Panel1.TabIndex = 8
    '
    'PictureBox9
    '
    Me.PictureBox9.ErrorImage = Nothing
    Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
    Me.PictureBox9.Location = New System.Drawing.Point(8, 100)
    Me.PictureBox9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PictureBox9.Name = "PictureBox9"
    Me.PictureBox9.Size = New System.Drawing.Size(21, 26)
    Me.PictureBox9.TabIndex = 9
    Me.PictureBox9.TabStop = False
    '
    'LinkLabel7
    '
    Me.LinkLabel7.AutoSize = True
    Me.LinkLabel7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel7.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel7.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.LinkLabel7.Location = New System.Drawing.Point(35, 103)
    Me.LinkLabel7.Name = "LinkLabel7"
    Me.LinkLabel7.Size = New System.Drawing.Size(43, 15)
    Me.LinkLabel7.TabIndex = 8
    Me.LinkLabel7.TabStop = True
    Me.LinkLabel7.Text = "Delete"
    Me.LinkLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'PictureBox4
    '
    Me.PictureBox4.ErrorImage = Nothing
    Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
    Me.PictureBox4.Location = New System.Drawing.Point(8, 69)
    Me.PictureBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PictureBox4.Name = "PictureBox4"
    Me.PictureBox4.Size = New System.Drawing.Size(21, 26)
    Me.PictureBox4.TabIndex = 6
    Me.PictureBox4.TabStop = False
    '
    'LinkLabel2
    '
    Me.LinkLabel2.AutoSize = True
    Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel2.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.LinkLabel2.Location = New System.Drawing.Point(35, 73)
    Me.LinkLabel2.Name = "LinkLabel2"
    Me.LinkLabel2.Size = New System.Drawing.Size(49, 15)
    Me.LinkLabel2.TabIndex = 5
    Me.LinkLabel2.TabStop = True
    Me.LinkLabel2.Text = "Convert"
    Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'PictureBox3
    '
    Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
    Me.PictureBox3.Location = New System.Drawing.Point(8, 38)
    Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PictureBox3.Name = "PictureBox3"
    Me.PictureBox3.Size = New System.Drawing.Size(21, 26)
    Me.PictureBox3.TabIndex = 4
    Me.PictureBox3.TabStop = False
    '
    'LinkLabel1
    '
    Me.LinkLabel1.AutoSize = True
    Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.LinkLabel1.Location = New System.Drawing.Point(35, 42)
    Me.LinkLabel1.Name = "LinkLabel1"
    Me.LinkLabel1.Size = New System.Drawing.Size(55, 15)
    Me.LinkLabel1.TabIndex = 3
    Me.LinkLabel1.TabStop = True
    Me.LinkLabel1.Text = "Rename"
    Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label1
    '
    Me.Label1.AutoEllipsis = True
    Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
    Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.Black
    Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Label1.Location = New System.Drawing.Point(0, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Padding = New System.Windows.Forms.Padding(2)
    Me.Label1.Size = New System.Drawing.Size(110, 24)
    Me.Label1.TabIndex = 1
    Me.Label1.Tag = "-"
    Me.Label1.Text = "Tasks"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.ToolTip1.SetToolTip(Me.Label1, "Perform common tasks on single files or multiple files at the same time.")
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.Panel2.Controls.Add(Me.Label3)
    Me.Panel2.Controls.Add(Me.Label4)
    Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Panel2.Location = New System.Drawing.Point(11, 328)
    Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(110, 115)
    Me.Panel2.TabIndex = 9
    '
    'Label3
    '
    Me.Label3.AutoEllipsis = True
    Me.Label3.BackColor = System.Drawing.SystemColors.ActiveCaption
    Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
    Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.Black
    Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Label3.Location = New System.Drawing.Point(0, 0)
    Me.Label3.Name = "Label3"
    Me.Label3.Padding = New System.Windows.Forms.Padding(2)
    Me.Label3.Size = New System.Drawing.Size(110, 24)
    Me.Label3.TabIndex = 3
    Me.Label3.Tag = "-"
    Me.Label3.Text = "Information"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label4
    '
    Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.Black
    Me.Label4.Location = New System.Drawing.Point(12, 47)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(16, 13)
    Me.Label4.TabIndex = 4
    Me.Label4.Text = "..."
    '
    'Panel3
    '
    Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.Panel3.Controls.Add(Me.PictureBox8)
    Me.Panel3.Controls.Add(Me.LinkLabel6)
    Me.Panel3.Controls.Add(Me.PictureBox7)
    Me.Panel3.Controls.Add(Me.LinkLabel5)
    Me.Panel3.Controls.Add(Me.PictureBox5)
    Me.Panel3.Controls.Add(Me.LinkLabel3)
    Me.Panel3.Controls.Add(Me.PictureBox6)
    Me.Panel3.Controls.Add(Me.LinkLabel4)
    Me.Panel3.Controls.Add(Me.Label2)
    Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Panel3.Location = New System.Drawing.Point(11, 156)
    Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(110, 164)
    Me.Panel3.TabIndex = 10
    '
    'PictureBox8
    '
    Me.PictureBox8.ErrorImage = Nothing
    Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
    Me.PictureBox8.InitialImage = Nothing
    Me.PictureBox8.Location = New System.Drawing.Point(8, 36)
    Me.PictureBox8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PictureBox8.Name = "PictureBox8"
    Me.PictureBox8.Size = New System.Drawing.Size(21, 26)
    Me.PictureBox8.TabIndex = 14
    Me.PictureBox8.TabStop = False
    '
    'LinkLabel6
    '
    Me.LinkLabel6.AutoSize = True
    Me.LinkLabel6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel6.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel6.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.LinkLabel6.Location = New System.Drawing.Point(35, 39)
    Me.LinkLabel6.Name = "LinkLabel6"
    Me.LinkLabel6.Size = New System.Drawing.Size(62, 15)
    Me.LinkLabel6.TabIndex = 13
    Me.LinkLabel6.TabStop = True
    Me.LinkLabel6.Text = "Computer"
    Me.LinkLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'PictureBox7
    '
    Me.PictureBox7.ErrorImage = Nothing
    Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
    Me.PictureBox7.Location = New System.Drawing.Point(8, 128)
    Me.PictureBox7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PictureBox7.Name = "PictureBox7"
    Me.PictureBox7.Size = New System.Drawing.Size(21, 26)
    Me.PictureBox7.TabIndex = 12
    Me.PictureBox7.TabStop = False
    '
    'LinkLabel5
    '
    Me.LinkLabel5.AutoSize = True
    Me.LinkLabel5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel5.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel5.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.LinkLabel5.Location = New System.Drawing.Point(35, 132)
    Me.LinkLabel5.Name = "LinkLabel5"
    Me.LinkLabel5.Size = New System.Drawing.Size(52, 15)
    Me.LinkLabel5.TabIndex = 11
    Me.LinkLabel5.TabStop = True
    Me.LinkLabel5.Text = "Pictures"
    Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'PictureBox5
    '
    Me.PictureBox5.ErrorImage = Nothing
    Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
    Me.PictureBox5.Location = New System.Drawing.Point(8, 97)
    Me.PictureBox5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PictureBox5.Name = "PictureBox5"
    Me.PictureBox5.Size = New System.Drawing.Size(21, 26)
    Me.PictureBox5.TabIndex = 10
    Me.PictureBox5.TabStop = False
    '
    'LinkLabel3
    '
    Me.LinkLabel3.AutoSize = True
    Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel3.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel3.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.LinkLabel3.Location = New System.Drawing.Point(35, 101)
    Me.LinkLabel3.Name = "LinkLabel3"
    Me.LinkLabel3.Size = New System.Drawing.Size(71, 15)
    Me.LinkLabel3.TabIndex = 9
    Me.LinkLabel3.TabStop = True
    Me.LinkLabel3.Text = "Documents"
    Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'PictureBox6
    '
    Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
    Me.PictureBox6.Location = New System.Drawing.Point(8, 66)
    Me.PictureBox6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PictureBox6.Name = "PictureBox6"
    Me.PictureBox6.Size = New System.Drawing.Size(21, 26)
    Me.PictureBox6.TabIndex = 8
    Me.PictureBox6.TabStop = False
    '
    'LinkLabel4
    '
    Me.LinkLabel4.AutoSize = True
    Me.LinkLabel4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel4.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel4.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.LinkLabel4.Location = New System.Drawing.Point(35, 70)
    Me.LinkLabel4.Name = "LinkLabel4"
    Me.LinkLabel4.Size = New System.Drawing.Size(53, 15)
    Me.LinkLabel4.TabIndex = 7
    Me.LinkLabel4.TabStop = True
    Me.LinkLabel4.Text = "Desktop"
    Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label2
    '
    Me.Label2.AutoEllipsis = True
    Me.Label2.BackColor = System.Drawing.SystemColors.ActiveCaption
    Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
    Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Black
    Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Label2.Location = New System.Drawing.Point(0, 0)
    Me.Label2.Name = "Label2"
    Me.Label2.Padding = New System.Windows.Forms.Padding(2)
    Me.Label2.Size = New System.Drawing.Size(110, 24)
    Me.Label2.TabIndex = 2
    Me.Label2.Tag = "-"
    Me.Label2.Text = "Places"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
    Me.PictureBox1.Location = New System.Drawing.Point(62, 25)
    Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(122, 153)
    Me.PictureBox1.TabIndex = 1
    Me.PictureBox1.TabStop = False
    Me.PictureBox1.Visible = False
    '
    'PictureBox11
    '
    Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
    Me.PictureBox11.Location = New System.Drawing.Point(234, 31)
    Me.PictureBox11.Name = "PictureBox11"
    Me.PictureBox11.Size = New System.Drawing.Size(48, 39)
    Me.PictureBox11.TabIndex = 4
    Me.PictureBox11.TabStop = False
    Me.PictureBox11.Visible = False
    '
    'PictureBox10
    '
    Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
    Me.PictureBox10.Location = New System.Drawing.Point(180, 31)
    Me.PictureBox10.Name = "PictureBox10"
    Me.PictureBox10.Size = New System.Drawing.Size(48, 39)
    Me.PictureBox10.TabIndex = 3
    Me.PictureBox10.TabStop = False
    Me.PictureBox10.Visible = False
    '
    'HardDriveImage
    '
    Me.HardDriveImage.Image = CType(resources.GetObject("HardDriveImage.Image"), System.Drawing.Image)
    Me.HardDriveImage.Location = New System.Drawing.Point(22, 31)
    Me.HardDriveImage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.HardDriveImage.Name = "HardDriveImage"
    Me.HardDriveImage.Size = New System.Drawing.Size(120, 120)
    Me.HardDriveImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.HardDriveImage.TabIndex = 1
    Me.HardDriveImage.TabStop = False
    Me.HardDriveImage.Visible = False
    '
    'CantLoadImage
    '
    Me.CantLoadImage.Image = CType(resources.GetObject("CantLoadImage.Image"), System.Drawing.Image)
    Me.CantLoadImage.Location = New System.Drawing.Point(82, 318)
    Me.CantLoadImage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.CantLoadImage.Name = "CantLoadImage"
    Me.CantLoadImage.Size = New System.Drawing.Size(82, 95)
    Me.CantLoadImage.TabIndex = 2
    Me.CantLoadImage.TabStop = False
    Me.CantLoadImage.Visible = False
    '
    'ListView1
    '
    Me.ListView1.AllowDrop = True
    Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ListView1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    ListViewGroup1.Header = "Folders"
    ListViewGroup1.Name = "Folders"
    ListViewGroup2.Header = "Bmp"
    ListViewGroup2.Name = "Bmp"
    ListViewGroup3.Header = "Gif"
    ListViewGroup3.Name = "Gif"
    ListViewGroup4.Header = "Jpg"
    ListViewGroup4.Name = "Jpg"
    ListViewGroup5.Header = "Xif"
    ListViewGroup5.Name = "Xif"
    ListViewGroup6.Header = "Png"
    ListViewGroup6.Name = "Png"
    ListViewGroup7.Header = "Tif"
    ListViewGroup7.Name = "tif"
    ListViewGroup8.Header = "tga"
    ListViewGroup8.Name = "tga"
    ListViewGroup9.Header = "Volumes"
    ListViewGroup9.Name = "Volumes"
    Me.ListView1.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2, ListViewGroup3, ListViewGroup4, ListViewGroup5, ListViewGroup6, ListViewGroup7, ListViewGroup8, ListViewGroup9})
    Me.ListView1.LabelEdit = True
    Me.ListView1.LargeImageList = Me.ImageList1
    Me.ListView1.Location = New System.Drawing.Point(0, 0)
    Me.ListView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.ListView1.Name = "ListView1"
    Me.ListView1.Size = New System.Drawing.Size(792, 526)
    Me.ListView1.SmallImageList = Me.ImageList2
    Me.ListView1.TabIndex = 0
    Me.ListView1.UseCompatibleStateImageBehavior = False
    '
    'ImageList1
    '
    Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
    Me.ImageList1.ImageSize = New System.Drawing.Size(80, 80)
    Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
    '
    'ImageList2
    '
    Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
    Me.ImageList2.ImageSize = New System.Drawing.Size(40, 40)
    Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
    '
    'ToolStrip1
    '
    Me.ToolStrip1.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
    Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
    Me.ToolStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton, Me.ToolStripSeparator8, Me.ToolStripLabel2, Me.ToolStripTextBox2, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.ToolStripDropDownButton1})
    Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
    Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
    Me.ToolStrip1.Margin = New System.Windows.Forms.Padding(2)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(2)
    Me.ToolStrip1.Size = New System.Drawing.Size(702, 30)
    Me.ToolStrip1.TabIndex = 0
    '
    'ToolStripDropDownButton
    '
    Me.ToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCurrentPathAsFavorite, Me.ToolStripSeparator7})
    Me.ToolStripDropDownButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripDropDownButton.Image = CType(resources.GetObject("ToolStripDropDownButton.Image"), System.Drawing.Image)
    Me.ToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Black
    Me.ToolStripDropDownButton.Margin = New System.Windows.Forms.Padding(2)
    Me.ToolStripDropDownButton.Name = "ToolStripDropDownButton"
    Me.ToolStripDropDownButton.Padding = New System.Windows.Forms.Padding(1)
    Me.ToolStripDropDownButton.Size = New System.Drawing.Size(121, 22)
    Me.ToolStripDropDownButton.Text = "Favorite places"
    Me.ToolStripDropDownButton.ToolTipText = "Add the current folder as a favorite place." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To delete an entry, selec" & _
        "t it while holding" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the shif key."
    '
    'AddCurrentPathAsFavorite
    '
    Me.AddCurrentPathAsFavorite.Name = "AddCurrentPathAsFavorite"
    Me.AddCurrentPathAsFavorite.Size = New System.Drawing.Size(137, 22)
    Me.AddCurrentPathAsFavorite.Text = "Add favorite"
    '
    'ToolStripSeparator7
    '
    Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
    Me.ToolStripSeparator7.Size = New System.Drawing.Size(134, 6)
    '
    'ToolStripSeparator8
    '
    Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
    Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 26)
    '
    'ToolStripLabel2
    '
    Me.ToolStripLabel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripLabel2.Margin = New System.Windows.Forms.Padding(2)
    Me.ToolStripLabel2.Name = "ToolStripLabel2"
    Me.ToolStripLabel2.Size = New System.Drawing.Size(32, 22)
    Me.ToolStripLabel2.Text = "Path"
    '
    'ToolStripTextBox2
    '
    Me.ToolStripTextBox2.Margin = New System.Windows.Forms.Padding(0)
    Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
    Me.ToolStripTextBox2.Size = New System.Drawing.Size(360, 26)
    '
    'ToolStripButton2
    '
    Me.ToolStripButton2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
    Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Black
    Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(2)
    Me.ToolStripButton2.Name = "ToolStripButton2"
    Me.ToolStripButton2.Size = New System.Drawing.Size(84, 22)
    Me.ToolStripButton2.Text = "Go up one"
    Me.ToolStripButton2.ToolTipText = "Move to the parent folder."
    '
    'ToolStripSeparator3
    '
    Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
    Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 26)
    '
    'ToolStripDropDownButton1
    '
    Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LargeIconToolStripMenuItem1, Me.SmallIconToolStripMenuItem1, Me.TileToolStripMenuItem1, Me.ListToolStripMenuItem1, Me.ToolStripSeparator4, Me.ShowGroupsToolStripMenuItem1, Me.ToolStripSeparator5, Me.ToolStripMenuItem1, Me.ReloadThumbnailsToolStripMenuItem})
    Me.ToolStripDropDownButton1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
    Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripDropDownButton1.Margin = New System.Windows.Forms.Padding(2)
    Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
    Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(62, 22)
    Me.ToolStripDropDownButton1.Text = "View"
    Me.ToolStripDropDownButton1.ToolTipText = "Change your view setting including the size of icons."
    '
    'LargeIconToolStripMenuItem1
    '
    Me.LargeIconToolStripMenuItem1.Name = "LargeIconToolStripMenuItem1"
    Me.LargeIconToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
    Me.LargeIconToolStripMenuItem1.Text = "Large icon"
    '
    'SmallIconToolStripMenuItem1
    '
    Me.SmallIconToolStripMenuItem1.Name = "SmallIconToolStripMenuItem1"
    Me.SmallIconToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
    Me.SmallIconToolStripMenuItem1.Text = "Small icon"
    '
    'TileToolStripMenuItem1
    '
    Me.TileToolStripMenuItem1.Name = "TileToolStripMenuItem1"
    Me.TileToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
    Me.TileToolStripMenuItem1.Text = "Tile"
    '
    'ListToolStripMenuItem1
    '
    Me.ListToolStripMenuItem1.Name = "ListToolStripMenuItem1"
    Me.ListToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
    Me.ListToolStripMenuItem1.Text = "List"
    '
    'ToolStripSeparator4
    '
    Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
    Me.ToolStripSeparator4.Size = New System.Drawing.Size(176, 6)
    '
    'ShowGroupsToolStripMenuItem1
    '
    Me.ShowGroupsToolStripMenuItem1.Checked = True
    Me.ShowGroupsToolStripMenuItem1.CheckOnClick = True
    Me.ShowGroupsToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
    Me.ShowGroupsToolStripMenuItem1.Name = "ShowGroupsToolStripMenuItem1"
    Me.ShowGroupsToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
    Me.ShowGroupsToolStripMenuItem1.Text = "Show groups"
    '
    'ToolStripSeparator5
    '
    Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
    Me.ToolStripSeparator5.Size = New System.Drawing.Size(176, 6)
    '
    'ToolStripMenuItem1
    '
    Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
    Me.ToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
    Me.ToolStripMenuItem1.Text = "Refresh"
    '
    'ReloadThumbnailsToolStripMenuItem
    '
    Me.ReloadThumbnailsToolStripMenuItem.Name = "ReloadThumbnailsToolStripMenuItem"
    Me.ReloadThumbnailsToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
    Me.ReloadThumbnailsToolStripMenuItem.Text = "Reload thumbnails"
    '
    'ToolStripLabel1
    '
    Me.ToolStripLabel1.Image = CType(resources.GetObject("ToolStripLabel1.Image"), System.Drawing.Image)
    Me.ToolStripLabel1.ImageTransparentColor = System.Drawing.Color.White
    Me.ToolStripLabel1.Name = "ToolStripLabel1"
    Me.ToolStripLabel1.Size = New System.Drawing.Size(53, 22)
    Me.ToolStripLabel1.Text = "Folder"
    '
    'ToolStripTextBox1
    '
    Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
    Me.ToolStripTextBox1.Size = New System.Drawing.Size(300, 25)
    '
    'ToolStripButton1
    '
    Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
    Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton1.Name = "ToolStripButton1"
    Me.ToolStripButton1.Size = New System.Drawing.Size(76, 22)
    Me.ToolStripButton1.Text = "Go up one"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
    '
    'ToolStripSplitButton1
    '
    Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LargeIconToolStripMenuItem, Me.SmallIconToolStripMenuItem, Me.TileToolStripMenuItem, Me.ListToolStripMenuItem, Me.DetailsToolStripMenuItem, Me.ToolStripSeparator2, Me.ShowGroupsToolStripMenuItem})
    Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
    Me.ToolStripSplitButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
    Me.ToolStripSplitButton1.Size = New System.Drawing.Size(58, 22)
    Me.ToolStripSplitButton1.Text = "View"
    '
    'LargeIconToolStripMenuItem
    '
    Me.LargeIconToolStripMenuItem.Name = "LargeIconToolStripMenuItem"
    Me.LargeIconToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
    Me.LargeIconToolStripMenuItem.Text = "Large icon"
    '
    'SmallIconToolStripMenuItem
    '
    Me.SmallIconToolStripMenuItem.Name = "SmallIconToolStripMenuItem"
    Me.SmallIconToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
    Me.SmallIconToolStripMenuItem.Text = "Small icon"
    '
    'TileToolStripMenuItem
    '
    Me.TileToolStripMenuItem.Name = "TileToolStripMenuItem"
    Me.TileToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
    Me.TileToolStripMenuItem.Text = "Tile"
    '
    'ListToolStripMenuItem
    '
    Me.ListToolStripMenuItem.Name = "ListToolStripMenuItem"
    Me.ListToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
    Me.ListToolStripMenuItem.Text = "List"
    '
    'DetailsToolStripMenuItem
    '
    Me.DetailsToolStripMenuItem.Name = "DetailsToolStripMenuItem"
    Me.DetailsToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
    Me.DetailsToolStripMenuItem.Text = "Details"
    Me.DetailsToolStripMenuItem.Visible = False
    '
    'ToolStripSeparator2
    '
    Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
    Me.ToolStripSeparator2.Size = New System.Drawing.Size(140, 6)
    '
    'ShowGroupsToolStripMenuItem
    '
    Me.ShowGroupsToolStripMenuItem.Checked = True
    Me.ShowGroupsToolStripMenuItem.CheckOnClick = True
    Me.ShowGroupsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
    Me.ShowGroupsToolStripMenuItem.Name = "ShowGroupsToolStripMenuItem"
    Me.ShowGroupsToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
    Me.ShowGroupsToolStripMenuItem.Text = "Show groups"
    '
    'ContextMenuStrip1
    '
    Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenameToolStripMenuItem, Me.ConvertToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator6, Me.PathToClipboardToolStripMenuItem, Me.ToolStripMenuItem2})
    Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
    Me.ContextMenuStrip1.Size = New System.Drawing.Size(166, 142)
    '
    'RenameToolStripMenuItem
    '
    Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
    Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
    Me.RenameToolStripMenuItem.Text = "Rename"
    '
    'ConvertToolStripMenuItem
    '
    Me.ConvertToolStripMenuItem.Name = "ConvertToolStripMenuItem"
    Me.ConvertToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
    Me.ConvertToolStripMenuItem.Text = "Convert"
    '
    'DeleteToolStripMenuItem
    '
    Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
    Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
    Me.DeleteToolStripMenuItem.Text = "Delete"
    '
    'ToolStripSeparator6
    '
    Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
    Me.ToolStripSeparator6.Size = New System.Drawing.Size(149, 6)
    '
    'PathToClipboardToolStripMenuItem
    '
    Me.PathToClipboardToolStripMenuItem.Name = "PathToClipboardToolStripMenuItem"
    Me.PathToClipboardToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
    Me.PathToClipboardToolStripMenuItem.Text = "Path to clipboard"
    '
    'ToolStripMenuItem2
    '
    Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
    Me.ToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
    Me.ToolStripMenuItem2.Text = "Explore"
    '
    'VisualBrowser
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(945, 578)
    Me.Controls.Add(Me.ToolStripContainer1)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.Name = "VisualBrowser"
    Me.ShowIcon = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Batch browser"
    Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
    Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer1.ResumeLayout(False)
    Me.ToolStripContainer1.PerformLayout()
    Me.SplitContainer1.Panel1.ResumeLayout(False)
    Me.SplitContainer1.Panel2.ResumeLayout(False)
    Me.SplitContainer1.Panel2.PerformLayout()
    CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainer1.ResumeLayout(False)
    Me.TableLayoutPanel1.ResumeLayout(False)
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.Panel3.ResumeLayout(False)
    Me.Panel3.PerformLayout()
    CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.HardDriveImage, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CantLoadImage, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ContextMenuStrip1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
  Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
  Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
  Friend WithEvents ListView1 As System.Windows.Forms.ListView
  Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
  Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
  Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
  Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
  Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
  Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripDropDownButton
  Friend WithEvents LargeIconToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SmallIconToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents TileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents DetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
  Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ShowGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Panel3 As System.Windows.Forms.Panel
  Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
  Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
  Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
  Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
  Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
  Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
  Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
  Friend WithEvents HardDriveImage As System.Windows.Forms.PictureBox
  Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
  Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
  Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
  Friend WithEvents ToolStripTextBox2 As System.Windows.Forms.ToolStripTextBox
  Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
  Friend WithEvents LargeIconToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SmallIconToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents TileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ListToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ShowGroupsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ReloadThumbnailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CantLoadImage As System.Windows.Forms.PictureBox
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents ToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
  Friend WithEvents AddCurrentPathAsFavorite As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
  Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
  Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ConvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents PathToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
