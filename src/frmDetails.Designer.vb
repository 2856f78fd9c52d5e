<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDetails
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_Description = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.txt_Time = New System.Windows.Forms.TextBox
        Me.txt_Type = New System.Windows.Forms.TextBox
        Me.txt_Source = New System.Windows.Forms.TextBox
        Me.txt_ID = New System.Windows.Forms.TextBox
        Me.txt_Category = New System.Windows.Forms.TextBox
        Me.txt_User = New System.Windows.Forms.TextBox
        Me.txt_Computer = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Time:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(45, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Type:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Source:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(59, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "ID:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Category:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(43, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "User:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Computer:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Description:"
        '
        'txt_Description
        '
        Me.txt_Description.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Description.Location = New System.Drawing.Point(12, 132)
        Me.txt_Description.Multiline = True
        Me.txt_Description.Name = "txt_Description"
        Me.txt_Description.ReadOnly = True
        Me.txt_Description.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Description.Size = New System.Drawing.Size(368, 258)
        Me.txt_Description.TabIndex = 9
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OK_Button.Location = New System.Drawing.Point(160, 402)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 10
        Me.OK_Button.Text = "OK"
        '
        'txt_Time
        '
        Me.txt_Time.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Time.Location = New System.Drawing.Point(83, 12)
        Me.txt_Time.Name = "txt_Time"
        Me.txt_Time.ReadOnly = True
        Me.txt_Time.Size = New System.Drawing.Size(203, 13)
        Me.txt_Time.TabIndex = 11
        '
        'txt_Type
        '
        Me.txt_Type.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Type.Location = New System.Drawing.Point(84, 27)
        Me.txt_Type.Name = "txt_Type"
        Me.txt_Type.ReadOnly = True
        Me.txt_Type.Size = New System.Drawing.Size(203, 13)
        Me.txt_Type.TabIndex = 12
        '
        'txt_Source
        '
        Me.txt_Source.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Source.Location = New System.Drawing.Point(84, 42)
        Me.txt_Source.Name = "txt_Source"
        Me.txt_Source.ReadOnly = True
        Me.txt_Source.Size = New System.Drawing.Size(203, 13)
        Me.txt_Source.TabIndex = 13
        '
        'txt_ID
        '
        Me.txt_ID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_ID.Location = New System.Drawing.Point(83, 57)
        Me.txt_ID.Name = "txt_ID"
        Me.txt_ID.ReadOnly = True
        Me.txt_ID.Size = New System.Drawing.Size(203, 13)
        Me.txt_ID.TabIndex = 14
        '
        'txt_Category
        '
        Me.txt_Category.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Category.Location = New System.Drawing.Point(83, 72)
        Me.txt_Category.Name = "txt_Category"
        Me.txt_Category.ReadOnly = True
        Me.txt_Category.Size = New System.Drawing.Size(203, 13)
        Me.txt_Category.TabIndex = 15
        '
        'txt_User
        '
        Me.txt_User.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_User.Location = New System.Drawing.Point(83, 87)
        Me.txt_User.Name = "txt_User"
        Me.txt_User.ReadOnly = True
        Me.txt_User.Size = New System.Drawing.Size(203, 13)
        Me.txt_User.TabIndex = 16
        '
        'txt_Computer
        '
        Me.txt_Computer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Computer.Location = New System.Drawing.Point(83, 102)
        Me.txt_Computer.Name = "txt_Computer"
        Me.txt_Computer.ReadOnly = True
        Me.txt_Computer.Size = New System.Drawing.Size(203, 13)
        Me.txt_Computer.TabIndex = 17
        '
        'frmDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 437)
        Me.Controls.Add(Me.txt_Computer)
        Me.Controls.Add(Me.txt_User)
        Me.Controls.Add(Me.txt_Category)
        Me.Controls.Add(Me.txt_ID)
        Me.Controls.Add(Me.txt_Source)
        Me.Controls.Add(Me.txt_Type)
        Me.Controls.Add(Me.txt_Time)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_Description)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDetails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_Description As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents txt_Time As System.Windows.Forms.TextBox
    Friend WithEvents txt_Type As System.Windows.Forms.TextBox
    Friend WithEvents txt_Source As System.Windows.Forms.TextBox
    Friend WithEvents txt_ID As System.Windows.Forms.TextBox
    Friend WithEvents txt_Category As System.Windows.Forms.TextBox
    Friend WithEvents txt_User As System.Windows.Forms.TextBox
    Friend WithEvents txt_Computer As System.Windows.Forms.TextBox
End Class
