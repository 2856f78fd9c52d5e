<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog1))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txt_Exclude = New System.Windows.Forms.TextBox
        Me.txt_Include = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chk_AuditFailure = New System.Windows.Forms.CheckBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.chk_AuditSuccess = New System.Windows.Forms.CheckBox
        Me.chk_Information = New System.Windows.Forms.CheckBox
        Me.chk_Warning = New System.Windows.Forms.CheckBox
        Me.chk_Error = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.rdo_OFF = New System.Windows.Forms.RadioButton
        Me.rdo_ON = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txt_Mark = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 209)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_Exclude)
        Me.GroupBox1.Controls.Add(Me.txt_Include)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.rdo_OFF)
        Me.GroupBox1.Controls.Add(Me.rdo_ON)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(411, 144)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'txt_Exclude
        '
        Me.txt_Exclude.Location = New System.Drawing.Point(58, 108)
        Me.txt_Exclude.Name = "txt_Exclude"
        Me.txt_Exclude.Size = New System.Drawing.Size(339, 20)
        Me.txt_Exclude.TabIndex = 8
        '
        'txt_Include
        '
        Me.txt_Include.Location = New System.Drawing.Point(58, 77)
        Me.txt_Include.Name = "txt_Include"
        Me.txt_Include.Size = New System.Drawing.Size(339, 20)
        Me.txt_Include.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Exclude:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Include:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chk_AuditFailure)
        Me.Panel1.Controls.Add(Me.chk_AuditSuccess)
        Me.Panel1.Controls.Add(Me.chk_Information)
        Me.Panel1.Controls.Add(Me.chk_Warning)
        Me.Panel1.Controls.Add(Me.chk_Error)
        Me.Panel1.Location = New System.Drawing.Point(119, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(278, 37)
        Me.Panel1.TabIndex = 4
        '
        'chk_AuditFailure
        '
        Me.chk_AuditFailure.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_AuditFailure.ImageIndex = 4
        Me.chk_AuditFailure.ImageList = Me.ImageList1
        Me.chk_AuditFailure.Location = New System.Drawing.Point(211, 0)
        Me.chk_AuditFailure.Name = "chk_AuditFailure"
        Me.chk_AuditFailure.Size = New System.Drawing.Size(38, 37)
        Me.chk_AuditFailure.TabIndex = 9
        Me.chk_AuditFailure.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chk_AuditFailure.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Lime
        Me.ImageList1.Images.SetKeyName(0, "error.bmp")
        Me.ImageList1.Images.SetKeyName(1, "warning.bmp")
        Me.ImageList1.Images.SetKeyName(2, "information.bmp")
        Me.ImageList1.Images.SetKeyName(3, "auditsuccess.bmp")
        Me.ImageList1.Images.SetKeyName(4, "auditfailure.bmp")
        '
        'chk_AuditSuccess
        '
        Me.chk_AuditSuccess.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_AuditSuccess.ImageIndex = 3
        Me.chk_AuditSuccess.ImageList = Me.ImageList1
        Me.chk_AuditSuccess.Location = New System.Drawing.Point(159, 0)
        Me.chk_AuditSuccess.Name = "chk_AuditSuccess"
        Me.chk_AuditSuccess.Size = New System.Drawing.Size(38, 37)
        Me.chk_AuditSuccess.TabIndex = 8
        Me.chk_AuditSuccess.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chk_AuditSuccess.UseVisualStyleBackColor = True
        '
        'chk_Information
        '
        Me.chk_Information.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Information.ImageIndex = 2
        Me.chk_Information.ImageList = Me.ImageList1
        Me.chk_Information.Location = New System.Drawing.Point(113, 0)
        Me.chk_Information.Name = "chk_Information"
        Me.chk_Information.Size = New System.Drawing.Size(38, 37)
        Me.chk_Information.TabIndex = 7
        Me.chk_Information.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chk_Information.UseVisualStyleBackColor = True
        '
        'chk_Warning
        '
        Me.chk_Warning.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Warning.ImageIndex = 1
        Me.chk_Warning.ImageList = Me.ImageList1
        Me.chk_Warning.Location = New System.Drawing.Point(59, 1)
        Me.chk_Warning.Name = "chk_Warning"
        Me.chk_Warning.Size = New System.Drawing.Size(38, 35)
        Me.chk_Warning.TabIndex = 6
        Me.chk_Warning.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chk_Warning.UseVisualStyleBackColor = True
        '
        'chk_Error
        '
        Me.chk_Error.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Error.ImageIndex = 0
        Me.chk_Error.ImageList = Me.ImageList1
        Me.chk_Error.Location = New System.Drawing.Point(3, 0)
        Me.chk_Error.Name = "chk_Error"
        Me.chk_Error.Size = New System.Drawing.Size(41, 37)
        Me.chk_Error.TabIndex = 5
        Me.chk_Error.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chk_Error.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Show Event Types:"
        '
        'rdo_OFF
        '
        Me.rdo_OFF.AutoSize = True
        Me.rdo_OFF.Checked = True
        Me.rdo_OFF.Location = New System.Drawing.Point(6, 11)
        Me.rdo_OFF.Name = "rdo_OFF"
        Me.rdo_OFF.Size = New System.Drawing.Size(45, 17)
        Me.rdo_OFF.TabIndex = 2
        Me.rdo_OFF.TabStop = True
        Me.rdo_OFF.Text = "OFF"
        Me.rdo_OFF.UseVisualStyleBackColor = True
        '
        'rdo_ON
        '
        Me.rdo_ON.AutoSize = True
        Me.rdo_ON.Location = New System.Drawing.Point(60, 11)
        Me.rdo_ON.Name = "rdo_ON"
        Me.rdo_ON.Size = New System.Drawing.Size(41, 17)
        Me.rdo_ON.TabIndex = 0
        Me.rdo_ON.TabStop = True
        Me.rdo_ON.Text = "ON"
        Me.rdo_ON.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_Mark)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 155)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(411, 47)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'txt_Mark
        '
        Me.txt_Mark.Location = New System.Drawing.Point(58, 16)
        Me.txt_Mark.Name = "txt_Mark"
        Me.txt_Mark.Size = New System.Drawing.Size(339, 20)
        Me.txt_Mark.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Lime
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.92!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mark:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.76!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 205)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 9)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "* separate entries with ;"
        '
        'Dialog1
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 250)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filter"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_OFF As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_ON As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Mark As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents chk_Information As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Warning As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Error As System.Windows.Forms.CheckBox
    Friend WithEvents txt_Exclude As System.Windows.Forms.TextBox
    Friend WithEvents txt_Include As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chk_AuditFailure As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AuditSuccess As System.Windows.Forms.CheckBox

End Class
