<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaster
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaster))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.TabControl5 = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.gpbDataInsert = New System.Windows.Forms.GroupBox()
        Me.rdoTransaction = New System.Windows.Forms.RadioButton()
        Me.rdoSQLFile = New System.Windows.Forms.RadioButton()
        Me.rdoContentValues = New System.Windows.Forms.RadioButton()
        Me.nudDBVersion = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkIncludeComments = New System.Windows.Forms.CheckBox()
        Me.chkIncludeData = New System.Windows.Forms.CheckBox()
        Me.imgTabs = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lstTables = New System.Windows.Forms.ListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvPrimaryColumnsCount = New System.Windows.Forms.DataGridView()
        Me.TABLE_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PK_COUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.dgvUserTableColumns = New System.Windows.Forms.DataGridView()
        Me.COL_ORDINAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CO_TABLE_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_DATA_TYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COL_PK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.COL_AI = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.COL_UNIQUE = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.COL_IS_NULLABLE = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.COL_DEFAULT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lbxProgress = New System.Windows.Forms.ListBox()
        Me.lblPackageName = New System.Windows.Forms.Label()
        Me.lblFilesLocation = New System.Windows.Forms.Label()
        Me.lblInputFileLocation = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnChooseInputFile = New System.Windows.Forms.Button()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.btnCreateFiles = New System.Windows.Forms.Button()
        Me.btnPackageName = New System.Windows.Forms.Button()
        Me.btnSetFileLocation = New System.Windows.Forms.Button()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMSQLiteFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMSchema = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMMSAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.TabControl5.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.gpbDataInsert.SuspendLayout()
        CType(Me.nudDBVersion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvPrimaryColumnsCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.dgvUserTableColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(20, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 14)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Files to be created in :"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(10, 10)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel1.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources.img02
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1140, 635)
        Me.SplitContainer1.SplitterDistance = 125
        Me.SplitContainer1.TabIndex = 2
        Me.SplitContainer1.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1140, 506)
        Me.SplitContainer2.SplitterDistance = 275
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.IsSplitterFixed = True
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.TabControl5)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.TabControl3)
        Me.SplitContainer4.Size = New System.Drawing.Size(275, 506)
        Me.SplitContainer4.SplitterDistance = 220
        Me.SplitContainer4.TabIndex = 6
        '
        'TabControl5
        '
        Me.TabControl5.Controls.Add(Me.TabPage9)
        Me.TabControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl5.ImageList = Me.imgTabs
        Me.TabControl5.Location = New System.Drawing.Point(0, 0)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(275, 220)
        Me.TabControl5.TabIndex = 5
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.gpbDataInsert)
        Me.TabPage9.Controls.Add(Me.nudDBVersion)
        Me.TabPage9.Controls.Add(Me.Label4)
        Me.TabPage9.Controls.Add(Me.chkIncludeComments)
        Me.TabPage9.Controls.Add(Me.chkIncludeData)
        Me.TabPage9.ImageKey = "settings.png"
        Me.TabPage9.Location = New System.Drawing.Point(4, 23)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(267, 193)
        Me.TabPage9.TabIndex = 0
        Me.TabPage9.Text = "SETTINGS"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'gpbDataInsert
        '
        Me.gpbDataInsert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbDataInsert.Controls.Add(Me.rdoTransaction)
        Me.gpbDataInsert.Controls.Add(Me.rdoSQLFile)
        Me.gpbDataInsert.Controls.Add(Me.rdoContentValues)
        Me.gpbDataInsert.Enabled = False
        Me.gpbDataInsert.Location = New System.Drawing.Point(3, 30)
        Me.gpbDataInsert.Name = "gpbDataInsert"
        Me.gpbDataInsert.Size = New System.Drawing.Size(261, 93)
        Me.gpbDataInsert.TabIndex = 5
        Me.gpbDataInsert.TabStop = False
        Me.gpbDataInsert.Text = "Data Insert as "
        '
        'rdoTransaction
        '
        Me.rdoTransaction.AutoSize = True
        Me.rdoTransaction.Location = New System.Drawing.Point(16, 67)
        Me.rdoTransaction.Name = "rdoTransaction"
        Me.rdoTransaction.Size = New System.Drawing.Size(194, 18)
        Me.rdoTransaction.TabIndex = 2
        Me.rdoTransaction.Text = "SQL Statement with transaction"
        Me.rdoTransaction.UseVisualStyleBackColor = True
        '
        'rdoSQLFile
        '
        Me.rdoSQLFile.AutoSize = True
        Me.rdoSQLFile.Location = New System.Drawing.Point(16, 45)
        Me.rdoSQLFile.Name = "rdoSQLFile"
        Me.rdoSQLFile.Size = New System.Drawing.Size(68, 18)
        Me.rdoSQLFile.TabIndex = 1
        Me.rdoSQLFile.Text = "SQL File"
        Me.rdoSQLFile.UseVisualStyleBackColor = True
        '
        'rdoContentValues
        '
        Me.rdoContentValues.AutoSize = True
        Me.rdoContentValues.Checked = True
        Me.rdoContentValues.Location = New System.Drawing.Point(16, 22)
        Me.rdoContentValues.Name = "rdoContentValues"
        Me.rdoContentValues.Size = New System.Drawing.Size(106, 18)
        Me.rdoContentValues.TabIndex = 0
        Me.rdoContentValues.TabStop = True
        Me.rdoContentValues.Text = "Content values"
        Me.rdoContentValues.UseVisualStyleBackColor = True
        '
        'nudDBVersion
        '
        Me.nudDBVersion.Location = New System.Drawing.Point(192, 152)
        Me.nudDBVersion.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDBVersion.Name = "nudDBVersion"
        Me.nudDBVersion.Size = New System.Drawing.Size(66, 22)
        Me.nudDBVersion.TabIndex = 4
        Me.nudDBVersion.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Android - SQLite Db version:"
        '
        'chkIncludeComments
        '
        Me.chkIncludeComments.AutoSize = True
        Me.chkIncludeComments.Checked = True
        Me.chkIncludeComments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncludeComments.Location = New System.Drawing.Point(6, 128)
        Me.chkIncludeComments.Name = "chkIncludeComments"
        Me.chkIncludeComments.Size = New System.Drawing.Size(190, 18)
        Me.chkIncludeComments.TabIndex = 1
        Me.chkIncludeComments.Text = "Include comments to the code"
        Me.chkIncludeComments.UseVisualStyleBackColor = True
        '
        'chkIncludeData
        '
        Me.chkIncludeData.AutoSize = True
        Me.chkIncludeData.Location = New System.Drawing.Point(6, 6)
        Me.chkIncludeData.Name = "chkIncludeData"
        Me.chkIncludeData.Size = New System.Drawing.Size(148, 18)
        Me.chkIncludeData.TabIndex = 2
        Me.chkIncludeData.Text = "Include data for insert"
        Me.chkIncludeData.UseVisualStyleBackColor = True
        '
        'imgTabs
        '
        Me.imgTabs.ImageStream = CType(resources.GetObject("imgTabs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTabs.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTabs.Images.SetKeyName(0, "settings.png")
        Me.imgTabs.Images.SetKeyName(1, "database_table.png")
        Me.imgTabs.Images.SetKeyName(2, "dbDesign.png")
        Me.imgTabs.Images.SetKeyName(3, "progress.png")
        Me.imgTabs.Images.SetKeyName(4, "pk16.png")
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage4)
        Me.TabControl3.Controls.Add(Me.TabPage3)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.ImageList = Me.imgTabs
        Me.TabControl3.Location = New System.Drawing.Point(0, 0)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(275, 282)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lstTables)
        Me.TabPage4.ImageKey = "database_table.png"
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(267, 255)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Tables"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'lstTables
        '
        Me.lstTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTables.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTables.FormattingEnabled = True
        Me.lstTables.ItemHeight = 15
        Me.lstTables.Location = New System.Drawing.Point(3, 3)
        Me.lstTables.Name = "lstTables"
        Me.lstTables.Size = New System.Drawing.Size(261, 249)
        Me.lstTables.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvPrimaryColumnsCount)
        Me.TabPage3.ImageKey = "pk16.png"
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(267, 255)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Primary Keys Count"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvPrimaryColumnsCount
        '
        Me.dgvPrimaryColumnsCount.AllowUserToAddRows = False
        Me.dgvPrimaryColumnsCount.AllowUserToDeleteRows = False
        Me.dgvPrimaryColumnsCount.AllowUserToOrderColumns = True
        Me.dgvPrimaryColumnsCount.AllowUserToResizeColumns = False
        Me.dgvPrimaryColumnsCount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrimaryColumnsCount.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TABLE_NAME, Me.PK_COUNT})
        Me.dgvPrimaryColumnsCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPrimaryColumnsCount.Location = New System.Drawing.Point(3, 3)
        Me.dgvPrimaryColumnsCount.Name = "dgvPrimaryColumnsCount"
        Me.dgvPrimaryColumnsCount.RowHeadersVisible = False
        Me.dgvPrimaryColumnsCount.Size = New System.Drawing.Size(261, 249)
        Me.dgvPrimaryColumnsCount.TabIndex = 0
        '
        'TABLE_NAME
        '
        Me.TABLE_NAME.HeaderText = "TABLE_NAME"
        Me.TABLE_NAME.Name = "TABLE_NAME"
        '
        'PK_COUNT
        '
        Me.PK_COUNT.HeaderText = "PK_COUNT"
        Me.PK_COUNT.Name = "PK_COUNT"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.imgTabs
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(861, 506)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources.img01
        Me.TabPage1.Controls.Add(Me.SplitContainer3)
        Me.TabPage1.ImageKey = "dbDesign.png"
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(853, 479)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Database Schema"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.dgvUserTableColumns)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer3.Size = New System.Drawing.Size(847, 473)
        Me.SplitContainer3.SplitterDistance = 235
        Me.SplitContainer3.TabIndex = 1
        '
        'dgvUserTableColumns
        '
        Me.dgvUserTableColumns.AllowUserToAddRows = False
        Me.dgvUserTableColumns.AllowUserToDeleteRows = False
        Me.dgvUserTableColumns.AllowUserToOrderColumns = True
        Me.dgvUserTableColumns.AllowUserToResizeColumns = False
        Me.dgvUserTableColumns.AllowUserToResizeRows = False
        Me.dgvUserTableColumns.BackgroundColor = System.Drawing.Color.White
        Me.dgvUserTableColumns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUserTableColumns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.COL_ORDINAL, Me.CO_TABLE_NAME, Me.COL_NAME, Me.COL_DATA_TYPE, Me.COL_PK, Me.COL_AI, Me.COL_UNIQUE, Me.COL_IS_NULLABLE, Me.COL_DEFAULT})
        Me.dgvUserTableColumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUserTableColumns.GridColor = System.Drawing.Color.Gainsboro
        Me.dgvUserTableColumns.Location = New System.Drawing.Point(0, 0)
        Me.dgvUserTableColumns.Name = "dgvUserTableColumns"
        Me.dgvUserTableColumns.RowHeadersVisible = False
        Me.dgvUserTableColumns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUserTableColumns.Size = New System.Drawing.Size(847, 235)
        Me.dgvUserTableColumns.TabIndex = 0
        '
        'COL_ORDINAL
        '
        Me.COL_ORDINAL.HeaderText = "OP"
        Me.COL_ORDINAL.Name = "COL_ORDINAL"
        Me.COL_ORDINAL.ToolTipText = "ORDINAL POSITION"
        Me.COL_ORDINAL.Width = 50
        '
        'CO_TABLE_NAME
        '
        Me.CO_TABLE_NAME.HeaderText = "TABLE_NAME"
        Me.CO_TABLE_NAME.Name = "CO_TABLE_NAME"
        Me.CO_TABLE_NAME.ToolTipText = "TABLE NAME"
        Me.CO_TABLE_NAME.Width = 125
        '
        'COL_NAME
        '
        Me.COL_NAME.HeaderText = "COLUMN_NAME"
        Me.COL_NAME.Name = "COL_NAME"
        Me.COL_NAME.ToolTipText = "COLUMN NAME"
        Me.COL_NAME.Width = 175
        '
        'COL_DATA_TYPE
        '
        Me.COL_DATA_TYPE.HeaderText = "DATA_TYPE"
        Me.COL_DATA_TYPE.Name = "COL_DATA_TYPE"
        Me.COL_DATA_TYPE.ToolTipText = "DATA TYPE"
        '
        'COL_PK
        '
        Me.COL_PK.HeaderText = "PK"
        Me.COL_PK.Name = "COL_PK"
        Me.COL_PK.ToolTipText = "PRIMARY KEY"
        Me.COL_PK.Width = 50
        '
        'COL_AI
        '
        Me.COL_AI.HeaderText = "AI"
        Me.COL_AI.Name = "COL_AI"
        Me.COL_AI.ToolTipText = "AUTOINCREMENT"
        Me.COL_AI.Width = 50
        '
        'COL_UNIQUE
        '
        Me.COL_UNIQUE.HeaderText = "U"
        Me.COL_UNIQUE.Name = "COL_UNIQUE"
        Me.COL_UNIQUE.ToolTipText = "UNIQUE VALUE"
        Me.COL_UNIQUE.Width = 50
        '
        'COL_IS_NULLABLE
        '
        Me.COL_IS_NULLABLE.HeaderText = "NULLABLE"
        Me.COL_IS_NULLABLE.Name = "COL_IS_NULLABLE"
        Me.COL_IS_NULLABLE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.COL_IS_NULLABLE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.COL_IS_NULLABLE.ToolTipText = "IS NULLABLE"
        '
        'COL_DEFAULT
        '
        Me.COL_DEFAULT.HeaderText = "DEFAULT"
        Me.COL_DEFAULT.Name = "COL_DEFAULT"
        Me.COL_DEFAULT.ToolTipText = "DEFAULT VALUE"
        Me.COL_DEFAULT.Width = 125
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.ImageList = Me.imgTabs
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(847, 234)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer5)
        Me.TabPage2.ImageKey = "progress.png"
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(839, 207)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Progress"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.ProgressBar1)
        Me.SplitContainer5.Panel1MinSize = 5
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.lbxProgress)
        Me.SplitContainer5.Panel2MinSize = 10
        Me.SplitContainer5.Size = New System.Drawing.Size(833, 201)
        Me.SplitContainer5.SplitterDistance = 6
        Me.SplitContainer5.TabIndex = 1
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(833, 6)
        Me.ProgressBar1.TabIndex = 0
        '
        'lbxProgress
        '
        Me.lbxProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbxProgress.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxProgress.FormattingEnabled = True
        Me.lbxProgress.ItemHeight = 15
        Me.lbxProgress.Location = New System.Drawing.Point(0, 0)
        Me.lbxProgress.Name = "lbxProgress"
        Me.lbxProgress.Size = New System.Drawing.Size(833, 191)
        Me.lbxProgress.TabIndex = 0
        '
        'lblPackageName
        '
        Me.lblPackageName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPackageName.BackColor = System.Drawing.Color.Transparent
        Me.lblPackageName.ForeColor = System.Drawing.Color.White
        Me.lblPackageName.Location = New System.Drawing.Point(174, 56)
        Me.lblPackageName.Name = "lblPackageName"
        Me.lblPackageName.Size = New System.Drawing.Size(952, 23)
        Me.lblPackageName.TabIndex = 17
        Me.lblPackageName.Text = "..."
        Me.lblPackageName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFilesLocation
        '
        Me.lblFilesLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFilesLocation.BackColor = System.Drawing.Color.Transparent
        Me.lblFilesLocation.ForeColor = System.Drawing.Color.White
        Me.lblFilesLocation.Location = New System.Drawing.Point(174, 27)
        Me.lblFilesLocation.Name = "lblFilesLocation"
        Me.lblFilesLocation.Size = New System.Drawing.Size(952, 23)
        Me.lblFilesLocation.TabIndex = 16
        Me.lblFilesLocation.Text = "..."
        Me.lblFilesLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInputFileLocation
        '
        Me.lblInputFileLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInputFileLocation.BackColor = System.Drawing.Color.Transparent
        Me.lblInputFileLocation.ForeColor = System.Drawing.Color.White
        Me.lblInputFileLocation.Location = New System.Drawing.Point(174, 0)
        Me.lblInputFileLocation.Name = "lblInputFileLocation"
        Me.lblInputFileLocation.Size = New System.Drawing.Size(952, 23)
        Me.lblInputFileLocation.TabIndex = 15
        Me.lblInputFileLocation.Text = "..."
        Me.lblInputFileLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(41, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 14)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Input file location :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(60, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 14)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Package name :"
        '
        'btnChooseInputFile
        '
        Me.btnChooseInputFile.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources._12
        Me.btnChooseInputFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnChooseInputFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnChooseInputFile.FlatAppearance.BorderSize = 0
        Me.btnChooseInputFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChooseInputFile.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChooseInputFile.ForeColor = System.Drawing.Color.White
        Me.btnChooseInputFile.Image = Global.dbHelperCreator.My.Resources.Resources.database_search24
        Me.btnChooseInputFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChooseInputFile.Location = New System.Drawing.Point(0, 0)
        Me.btnChooseInputFile.Margin = New System.Windows.Forms.Padding(0)
        Me.btnChooseInputFile.Name = "btnChooseInputFile"
        Me.btnChooseInputFile.Size = New System.Drawing.Size(150, 30)
        Me.btnChooseInputFile.TabIndex = 18
        Me.btnChooseInputFile.Text = "INPUT FILE"
        Me.btnChooseInputFile.UseVisualStyleBackColor = True
        '
        'SplitContainer6
        '
        Me.SplitContainer6.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources.img02
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitContainer6.Location = New System.Drawing.Point(10, 10)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources.img02
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblPackageName)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblInputFileLocation)
        Me.SplitContainer6.Panel2.Controls.Add(Me.lblFilesLocation)
        Me.SplitContainer6.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer6.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer6.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer6.Size = New System.Drawing.Size(1140, 122)
        Me.SplitContainer6.SplitterDistance = 30
        Me.SplitContainer6.TabIndex = 19
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Gray
        Me.TableLayoutPanel1.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources.img01
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnConnect, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnChooseInputFile, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCreateFiles, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnPackageName, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSetFileLocation, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAbout, 5, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1140, 30)
        Me.TableLayoutPanel1.TabIndex = 19
        '
        'btnConnect
        '
        Me.btnConnect.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources._12
        Me.btnConnect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnConnect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnect.FlatAppearance.BorderSize = 0
        Me.btnConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConnect.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.ForeColor = System.Drawing.Color.White
        Me.btnConnect.Image = Global.dbHelperCreator.My.Resources.Resources.connect
        Me.btnConnect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConnect.Location = New System.Drawing.Point(300, 0)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(0)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(150, 30)
        Me.btnConnect.TabIndex = 21
        Me.btnConnect.Text = "CONNECT"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnCreateFiles
        '
        Me.btnCreateFiles.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources._12
        Me.btnCreateFiles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCreateFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCreateFiles.FlatAppearance.BorderSize = 0
        Me.btnCreateFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateFiles.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateFiles.ForeColor = System.Drawing.Color.White
        Me.btnCreateFiles.Image = Global.dbHelperCreator.My.Resources.Resources.go
        Me.btnCreateFiles.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateFiles.Location = New System.Drawing.Point(600, 0)
        Me.btnCreateFiles.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCreateFiles.Name = "btnCreateFiles"
        Me.btnCreateFiles.Size = New System.Drawing.Size(150, 30)
        Me.btnCreateFiles.TabIndex = 23
        Me.btnCreateFiles.Text = "CREATE FILES"
        Me.btnCreateFiles.UseVisualStyleBackColor = True
        '
        'btnPackageName
        '
        Me.btnPackageName.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources._12
        Me.btnPackageName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPackageName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPackageName.FlatAppearance.BorderSize = 0
        Me.btnPackageName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPackageName.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPackageName.ForeColor = System.Drawing.Color.White
        Me.btnPackageName.Image = Global.dbHelperCreator.My.Resources.Resources.package
        Me.btnPackageName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPackageName.Location = New System.Drawing.Point(450, 0)
        Me.btnPackageName.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPackageName.Name = "btnPackageName"
        Me.btnPackageName.Size = New System.Drawing.Size(150, 30)
        Me.btnPackageName.TabIndex = 20
        Me.btnPackageName.Text = "PACKAGE NAME"
        Me.btnPackageName.UseVisualStyleBackColor = True
        '
        'btnSetFileLocation
        '
        Me.btnSetFileLocation.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources._12
        Me.btnSetFileLocation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSetFileLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSetFileLocation.FlatAppearance.BorderSize = 0
        Me.btnSetFileLocation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetFileLocation.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetFileLocation.ForeColor = System.Drawing.Color.White
        Me.btnSetFileLocation.Image = Global.dbHelperCreator.My.Resources.Resources.office_folders
        Me.btnSetFileLocation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSetFileLocation.Location = New System.Drawing.Point(150, 0)
        Me.btnSetFileLocation.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSetFileLocation.Name = "btnSetFileLocation"
        Me.btnSetFileLocation.Size = New System.Drawing.Size(150, 30)
        Me.btnSetFileLocation.TabIndex = 19
        Me.btnSetFileLocation.Text = "FILES LOCATION"
        Me.btnSetFileLocation.UseVisualStyleBackColor = True
        '
        'btnAbout
        '
        Me.btnAbout.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources._12
        Me.btnAbout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAbout.FlatAppearance.BorderSize = 0
        Me.btnAbout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAbout.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbout.ForeColor = System.Drawing.Color.White
        Me.btnAbout.Image = Global.dbHelperCreator.My.Resources.Resources.help
        Me.btnAbout.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAbout.Location = New System.Drawing.Point(750, 0)
        Me.btnAbout.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(150, 30)
        Me.btnAbout.TabIndex = 22
        Me.btnAbout.Text = "ABOUT"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackColor = System.Drawing.Color.White
        Me.ContextMenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMSQLiteFile, Me.TSMSchema, Me.TSMMSAccess})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(168, 70)
        '
        'TSMSQLiteFile
        '
        Me.TSMSQLiteFile.Name = "TSMSQLiteFile"
        Me.TSMSQLiteFile.Size = New System.Drawing.Size(167, 22)
        Me.TSMSQLiteFile.Text = "SQLite File"
        '
        'TSMSchema
        '
        Me.TSMSchema.Name = "TSMSchema"
        Me.TSMSchema.Size = New System.Drawing.Size(167, 22)
        Me.TSMSchema.Text = "Database Schema"
        Me.TSMSchema.Visible = False
        '
        'TSMMSAccess
        '
        Me.TSMMSAccess.Name = "TSMMSAccess"
        Me.TSMMSAccess.Size = New System.Drawing.Size(167, 22)
        Me.TSMMSAccess.Text = "Microsoft Access"
        Me.TSMMSAccess.Visible = False
        '
        'frmMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.dbHelperCreator.My.Resources.Resources.img01
        Me.ClientSize = New System.Drawing.Size(1160, 655)
        Me.Controls.Add(Me.SplitContainer6)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMaster"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "dbHelper Creator"
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.gpbDataInsert.ResumeLayout(False)
        Me.gpbDataInsert.PerformLayout()
        CType(Me.nudDBVersion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvPrimaryColumnsCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.dgvUserTableColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        Me.SplitContainer6.Panel2.PerformLayout()
        Me.SplitContainer6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl5 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents nudDBVersion As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkIncludeComments As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeData As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvUserTableColumns As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lstTables As System.Windows.Forms.ListBox
    Friend WithEvents imgTabs As System.Windows.Forms.ImageList
    Friend WithEvents lblInputFileLocation As System.Windows.Forms.Label
    Friend WithEvents lblPackageName As System.Windows.Forms.Label
    Friend WithEvents lblFilesLocation As System.Windows.Forms.Label
    Friend WithEvents gpbDataInsert As System.Windows.Forms.GroupBox
    Friend WithEvents rdoTransaction As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSQLFile As System.Windows.Forms.RadioButton
    Friend WithEvents rdoContentValues As System.Windows.Forms.RadioButton
    Friend WithEvents lbxProgress As System.Windows.Forms.ListBox
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents COL_ORDINAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_TABLE_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_DATA_TYPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COL_PK As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents COL_AI As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents COL_UNIQUE As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents COL_IS_NULLABLE As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents COL_DEFAULT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnChooseInputFile As System.Windows.Forms.Button
    Friend WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSetFileLocation As System.Windows.Forms.Button
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnCreateFiles As System.Windows.Forms.Button
    Friend WithEvents btnPackageName As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMSQLiteFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMSchema As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMMSAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgvPrimaryColumnsCount As System.Windows.Forms.DataGridView
    Friend WithEvents TABLE_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PK_COUNT As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
