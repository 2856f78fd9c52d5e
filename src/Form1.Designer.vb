<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AppendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.img1 = New System.Windows.Forms.ImageList(Me.components)
        Me.grid = New System.Windows.Forms.DataGridView
        Me.colDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colType = New System.Windows.Forms.DataGridViewImageColumn
        Me.colCategory = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEventID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEventSource = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUser = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colComputer = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcludeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcludeIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcludeSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IncludeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IncludeIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IncludeSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MarkIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MarkSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThisLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txt_Description = New System.Windows.Forms.TextBox
        Me.vsb = New System.Windows.Forms.VScrollBar
        Me.btn_Top = New System.Windows.Forms.Button
        Me.btn_End = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        ' Set before the item joins MenuStrip1: Mono registers a menu shortcut only then.
        Me.FindToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.CopyToolStripMenuItem, Me.FilterToolStripMenuItem, Me.FindToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(902, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.AppendToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.OpenToolStripMenuItem.Text = "&Open ..."
        '
        'AppendToolStripMenuItem
        '
        Me.AppendToolStripMenuItem.Name = "AppendToolStripMenuItem"
        Me.AppendToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.AppendToolStripMenuItem.Text = "&Append ..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(125, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.CopyToolStripMenuItem.Text = "Copy!"
        '
        'FilterToolStripMenuItem
        '
        Me.FilterToolStripMenuItem.Name = "FilterToolStripMenuItem"
        Me.FilterToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.FilterToolStripMenuItem.Text = "Filter ..."
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.FindToolStripMenuItem.Text = "Find ..."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "*.csv"
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = resources.GetString("OpenFileDialog1.Filter")
        Me.OpenFileDialog1.FilterIndex = 9
        '
        'img1
        '
        Me.img1.ImageStream = CType(resources.GetObject("img1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img1.TransparentColor = System.Drawing.Color.Lime
        Me.img1.Images.SetKeyName(0, "error.bmp")
        Me.img1.Images.SetKeyName(1, "warning.bmp")
        Me.img1.Images.SetKeyName(2, "information.bmp")
        Me.img1.Images.SetKeyName(3, "auditsuccess.bmp")
        Me.img1.Images.SetKeyName(4, "auditfailure.bmp")
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDateTime, Me.colType, Me.colCategory, Me.colEventID, Me.colEventSource, Me.colUser, Me.colComputer, Me.colDescription})
        Me.grid.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grid.Location = New System.Drawing.Point(0, 28)
        Me.grid.MultiSelect = False
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.RowHeadersVisible = False
        Me.grid.RowTemplate.Height = 20
        Me.grid.RowTemplate.ReadOnly = True
        Me.grid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid.Size = New System.Drawing.Size(876, 324)
        Me.grid.TabIndex = 1
        '
        'colDateTime
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.92!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDateTime.DefaultCellStyle = DataGridViewCellStyle2
        Me.colDateTime.HeaderText = "Time"
        Me.colDateTime.Name = "colDateTime"
        Me.colDateTime.ReadOnly = True
        Me.colDateTime.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDateTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colType
        '
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        Me.colType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colCategory
        '
        Me.colCategory.HeaderText = "Category"
        Me.colCategory.Name = "colCategory"
        Me.colCategory.ReadOnly = True
        Me.colCategory.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCategory.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colCategory.Width = 60
        '
        'colEventID
        '
        Me.colEventID.HeaderText = "Event ID"
        Me.colEventID.Name = "colEventID"
        Me.colEventID.ReadOnly = True
        Me.colEventID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colEventID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colEventSource
        '
        Me.colEventSource.HeaderText = "Source"
        Me.colEventSource.Name = "colEventSource"
        Me.colEventSource.ReadOnly = True
        Me.colEventSource.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colUser
        '
        Me.colUser.HeaderText = "User"
        Me.colUser.Name = "colUser"
        Me.colUser.ReadOnly = True
        Me.colUser.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colComputer
        '
        Me.colComputer.HeaderText = "Computer"
        Me.colComputer.Name = "colComputer"
        Me.colComputer.ReadOnly = True
        Me.colComputer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colDescription
        '
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem1, Me.ExcludeToolStripMenuItem, Me.IncludeToolStripMenuItem, Me.MarkToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 114)
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.CopyToolStripMenuItem1.Text = "Copy"
        '
        'ExcludeToolStripMenuItem
        '
        Me.ExcludeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcludeIDToolStripMenuItem, Me.ExcludeSourceToolStripMenuItem})
        Me.ExcludeToolStripMenuItem.Name = "ExcludeToolStripMenuItem"
        Me.ExcludeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExcludeToolStripMenuItem.Text = "Exclude"
        '
        'ExcludeIDToolStripMenuItem
        '
        Me.ExcludeIDToolStripMenuItem.Name = "ExcludeIDToolStripMenuItem"
        Me.ExcludeIDToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.ExcludeIDToolStripMenuItem.Text = "ID"
        '
        'ExcludeSourceToolStripMenuItem
        '
        Me.ExcludeSourceToolStripMenuItem.Name = "ExcludeSourceToolStripMenuItem"
        Me.ExcludeSourceToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.ExcludeSourceToolStripMenuItem.Text = "Source"
        '
        'IncludeToolStripMenuItem
        '
        Me.IncludeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IncludeIDToolStripMenuItem, Me.IncludeSourceToolStripMenuItem})
        Me.IncludeToolStripMenuItem.Name = "IncludeToolStripMenuItem"
        Me.IncludeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.IncludeToolStripMenuItem.Text = "Include"
        '
        'IncludeIDToolStripMenuItem
        '
        Me.IncludeIDToolStripMenuItem.Name = "IncludeIDToolStripMenuItem"
        Me.IncludeIDToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.IncludeIDToolStripMenuItem.Text = "ID"
        '
        'IncludeSourceToolStripMenuItem
        '
        Me.IncludeSourceToolStripMenuItem.Name = "IncludeSourceToolStripMenuItem"
        Me.IncludeSourceToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.IncludeSourceToolStripMenuItem.Text = "Source"
        '
        'MarkToolStripMenuItem
        '
        Me.MarkToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarkIDToolStripMenuItem, Me.MarkSourceToolStripMenuItem, Me.ThisLineToolStripMenuItem})
        Me.MarkToolStripMenuItem.Name = "MarkToolStripMenuItem"
        Me.MarkToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MarkToolStripMenuItem.Text = "Mark"
        '
        'MarkIDToolStripMenuItem
        '
        Me.MarkIDToolStripMenuItem.Name = "MarkIDToolStripMenuItem"
        Me.MarkIDToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.MarkIDToolStripMenuItem.Text = "ID"
        '
        'MarkSourceToolStripMenuItem
        '
        Me.MarkSourceToolStripMenuItem.Name = "MarkSourceToolStripMenuItem"
        Me.MarkSourceToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.MarkSourceToolStripMenuItem.Text = "Source"
        '
        'ThisLineToolStripMenuItem
        '
        Me.ThisLineToolStripMenuItem.Name = "ThisLineToolStripMenuItem"
        Me.ThisLineToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.ThisLineToolStripMenuItem.Text = "Toggle"
        '
        'txt_Description
        '
        Me.txt_Description.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Description.Location = New System.Drawing.Point(0, 349)
        Me.txt_Description.Multiline = True
        Me.txt_Description.Name = "txt_Description"
        Me.txt_Description.ReadOnly = True
        Me.txt_Description.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Description.Size = New System.Drawing.Size(902, 75)
        Me.txt_Description.TabIndex = 2
        '
        'vsb
        '
        Me.vsb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.vsb.Location = New System.Drawing.Point(884, 44)
        Me.vsb.Minimum = 1
        Me.vsb.Name = "vsb"
        Me.vsb.Size = New System.Drawing.Size(16, 289)
        Me.vsb.TabIndex = 3
        Me.vsb.Value = 1
        '
        'btn_Top
        '
        Me.btn_Top.FlatAppearance.BorderSize = 0
        Me.btn_Top.Image = CType(resources.GetObject("btn_Top.Image"), System.Drawing.Image)
        Me.btn_Top.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_Top.Location = New System.Drawing.Point(884, 28)
        Me.btn_Top.Name = "btn_Top"
        Me.btn_Top.Size = New System.Drawing.Size(16, 16)
        Me.btn_Top.TabIndex = 4
        Me.btn_Top.TabStop = False
        Me.btn_Top.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Top.UseVisualStyleBackColor = True
        '
        'btn_End
        '
        Me.btn_End.FlatAppearance.BorderSize = 0
        Me.btn_End.Image = CType(resources.GetObject("btn_End.Image"), System.Drawing.Image)
        Me.btn_End.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_End.Location = New System.Drawing.Point(884, 333)
        Me.btn_End.Name = "btn_End"
        Me.btn_End.Size = New System.Drawing.Size(16, 16)
        Me.btn_End.TabIndex = 5
        Me.btn_End.TabStop = False
        Me.btn_End.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_End.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 424)
        Me.Controls.Add(Me.btn_End)
        Me.Controls.Add(Me.btn_Top)
        Me.Controls.Add(Me.vsb)
        Me.Controls.Add(Me.txt_Description)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "TXT Event Log Viewer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents img1 As System.Windows.Forms.ImageList
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents txt_Description As System.Windows.Forms.TextBox
    Friend WithEvents vsb As System.Windows.Forms.VScrollBar
    Friend WithEvents colDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEventID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEventSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colComputer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Top As System.Windows.Forms.Button
    Friend WithEvents btn_End As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcludeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncludeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcludeIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcludeSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncludeIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncludeSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThisLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
