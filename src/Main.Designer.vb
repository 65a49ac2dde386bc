<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Cap_Now_btn = New System.Windows.Forms.Button
        Me.Hotkey_tip = New System.Windows.Forms.Label
        Me.Tabctrl = New System.Windows.Forms.TabControl
        Me.Destination_tab = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.Prefix_fn_txt = New System.Windows.Forms.TextBox
        Me.Dir_path_btn = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Dir_path_txt = New System.Windows.Forms.TextBox
        Me.Hotkey_tab = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Shift_chk = New System.Windows.Forms.CheckBox
        Me.Ctrl_chk = New System.Windows.Forms.CheckBox
        Me.Alt_chk = New System.Windows.Forms.CheckBox
        Me.hotVkey_lst = New System.Windows.Forms.ComboBox
        Me.Format_tab = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.Subfix_fn_lst = New System.Windows.Forms.ComboBox
        Me.Area_tab = New System.Windows.Forms.TabPage
        Me.Area_rad_3 = New System.Windows.Forms.RadioButton
        Me.Area_rad_2 = New System.Windows.Forms.RadioButton
        Me.Area_rad_1 = New System.Windows.Forms.RadioButton
        Me.Tababout = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabHelp = New System.Windows.Forms.TabPage
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.TabPHelp2 = New System.Windows.Forms.TabPage
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Save_btn = New System.Windows.Forms.Button
        Me.Cancel_btn = New System.Windows.Forms.Button
        Me.Hide_btn = New System.Windows.Forms.Button
        Me.Exit_btn = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Tabctrl.SuspendLayout()
        Me.Destination_tab.SuspendLayout()
        Me.Hotkey_tab.SuspendLayout()
        Me.Format_tab.SuspendLayout()
        Me.Area_tab.SuspendLayout()
        Me.Tababout.SuspendLayout()
        Me.TabHelp.SuspendLayout()
        Me.TabPHelp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cap_Now_btn
        '
        Me.Cap_Now_btn.BackColor = System.Drawing.Color.Lime
        Me.Cap_Now_btn.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cap_Now_btn.Location = New System.Drawing.Point(2, 12)
        Me.Cap_Now_btn.Name = "Cap_Now_btn"
        Me.Cap_Now_btn.Size = New System.Drawing.Size(228, 36)
        Me.Cap_Now_btn.TabIndex = 1
        Me.Cap_Now_btn.Text = "Capture (Snatch) It!"
        Me.Cap_Now_btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cap_Now_btn.UseVisualStyleBackColor = False
        '
        'Hotkey_tip
        '
        Me.Hotkey_tip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Hotkey_tip.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hotkey_tip.Location = New System.Drawing.Point(250, 12)
        Me.Hotkey_tip.Name = "Hotkey_tip"
        Me.Hotkey_tip.Size = New System.Drawing.Size(236, 30)
        Me.Hotkey_tip.TabIndex = 2
        '
        'Tabctrl
        '
        Me.Tabctrl.Controls.Add(Me.Destination_tab)
        Me.Tabctrl.Controls.Add(Me.Hotkey_tab)
        Me.Tabctrl.Controls.Add(Me.Format_tab)
        Me.Tabctrl.Controls.Add(Me.Area_tab)
        Me.Tabctrl.Controls.Add(Me.Tababout)
        Me.Tabctrl.Controls.Add(Me.TabHelp)
        Me.Tabctrl.Controls.Add(Me.TabPHelp2)
        Me.Tabctrl.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabctrl.Location = New System.Drawing.Point(2, 54)
        Me.Tabctrl.Name = "Tabctrl"
        Me.Tabctrl.SelectedIndex = 0
        Me.Tabctrl.Size = New System.Drawing.Size(554, 281)
        Me.Tabctrl.TabIndex = 3
        '
        'Destination_tab
        '
        Me.Destination_tab.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Destination_tab.Controls.Add(Me.Label2)
        Me.Destination_tab.Controls.Add(Me.Prefix_fn_txt)
        Me.Destination_tab.Controls.Add(Me.Dir_path_btn)
        Me.Destination_tab.Controls.Add(Me.Label1)
        Me.Destination_tab.Controls.Add(Me.Dir_path_txt)
        Me.Destination_tab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Destination_tab.Location = New System.Drawing.Point(4, 24)
        Me.Destination_tab.Name = "Destination_tab"
        Me.Destination_tab.Padding = New System.Windows.Forms.Padding(3)
        Me.Destination_tab.Size = New System.Drawing.Size(546, 253)
        Me.Destination_tab.TabIndex = 0
        Me.Destination_tab.Text = "Folder Location"
        Me.Destination_tab.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Filename Prefix:"
        '
        'Prefix_fn_txt
        '
        Me.Prefix_fn_txt.Location = New System.Drawing.Point(123, 130)
        Me.Prefix_fn_txt.Name = "Prefix_fn_txt"
        Me.Prefix_fn_txt.Size = New System.Drawing.Size(139, 22)
        Me.Prefix_fn_txt.TabIndex = 3
        Me.Prefix_fn_txt.WordWrap = False
        '
        'Dir_path_btn
        '
        Me.Dir_path_btn.Location = New System.Drawing.Point(292, 89)
        Me.Dir_path_btn.Name = "Dir_path_btn"
        Me.Dir_path_btn.Size = New System.Drawing.Size(30, 19)
        Me.Dir_path_btn.TabIndex = 2
        Me.Dir_path_btn.Text = "..."
        Me.Dir_path_btn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Capture Directory:"
        '
        'Dir_path_txt
        '
        Me.Dir_path_txt.Location = New System.Drawing.Point(22, 89)
        Me.Dir_path_txt.Name = "Dir_path_txt"
        Me.Dir_path_txt.ReadOnly = True
        Me.Dir_path_txt.Size = New System.Drawing.Size(264, 22)
        Me.Dir_path_txt.TabIndex = 0
        '
        'Hotkey_tab
        '
        Me.Hotkey_tab.BackColor = System.Drawing.Color.Cyan
        Me.Hotkey_tab.Controls.Add(Me.Label4)
        Me.Hotkey_tab.Controls.Add(Me.Label3)
        Me.Hotkey_tab.Controls.Add(Me.Shift_chk)
        Me.Hotkey_tab.Controls.Add(Me.Ctrl_chk)
        Me.Hotkey_tab.Controls.Add(Me.Alt_chk)
        Me.Hotkey_tab.Controls.Add(Me.hotVkey_lst)
        Me.Hotkey_tab.Location = New System.Drawing.Point(4, 24)
        Me.Hotkey_tab.Name = "Hotkey_tab"
        Me.Hotkey_tab.Padding = New System.Windows.Forms.Padding(3)
        Me.Hotkey_tab.Size = New System.Drawing.Size(546, 253)
        Me.Hotkey_tab.TabIndex = 1
        Me.Hotkey_tab.Text = "HotKey Selection"
        Me.Hotkey_tab.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Hotkey:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Modifier keys:"
        '
        'Shift_chk
        '
        Me.Shift_chk.AutoSize = True
        Me.Shift_chk.Location = New System.Drawing.Point(238, 53)
        Me.Shift_chk.Name = "Shift_chk"
        Me.Shift_chk.Size = New System.Drawing.Size(53, 19)
        Me.Shift_chk.TabIndex = 3
        Me.Shift_chk.Text = "Shift"
        Me.Shift_chk.UseVisualStyleBackColor = True
        '
        'Ctrl_chk
        '
        Me.Ctrl_chk.AutoSize = True
        Me.Ctrl_chk.Location = New System.Drawing.Point(158, 53)
        Me.Ctrl_chk.Name = "Ctrl_chk"
        Me.Ctrl_chk.Size = New System.Drawing.Size(49, 19)
        Me.Ctrl_chk.TabIndex = 2
        Me.Ctrl_chk.Text = "Ctrl"
        Me.Ctrl_chk.UseVisualStyleBackColor = True
        '
        'Alt_chk
        '
        Me.Alt_chk.AutoSize = True
        Me.Alt_chk.Location = New System.Drawing.Point(107, 53)
        Me.Alt_chk.Name = "Alt_chk"
        Me.Alt_chk.Size = New System.Drawing.Size(43, 19)
        Me.Alt_chk.TabIndex = 1
        Me.Alt_chk.Text = "Alt"
        Me.Alt_chk.UseVisualStyleBackColor = True
        '
        'hotVkey_lst
        '
        Me.hotVkey_lst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.hotVkey_lst.FormattingEnabled = True
        Me.hotVkey_lst.Items.AddRange(New Object() {"T", "G", "O", "U"})
        Me.hotVkey_lst.Location = New System.Drawing.Point(92, 86)
        Me.hotVkey_lst.Name = "hotVkey_lst"
        Me.hotVkey_lst.Size = New System.Drawing.Size(115, 23)
        Me.hotVkey_lst.TabIndex = 0
        '
        'Format_tab
        '
        Me.Format_tab.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Format_tab.Controls.Add(Me.Label5)
        Me.Format_tab.Controls.Add(Me.Subfix_fn_lst)
        Me.Format_tab.Location = New System.Drawing.Point(4, 24)
        Me.Format_tab.Name = "Format_tab"
        Me.Format_tab.Size = New System.Drawing.Size(546, 253)
        Me.Format_tab.TabIndex = 2
        Me.Format_tab.Text = "Picture Format"
        Me.Format_tab.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Picture Format:"
        '
        'Subfix_fn_lst
        '
        Me.Subfix_fn_lst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Subfix_fn_lst.FormattingEnabled = True
        Me.Subfix_fn_lst.Items.AddRange(New Object() {"JPEG Image (*.jpg)", "Windows Bitmap (*.bmp)", "GIF Image (*.gif)", "PNG Image (*.png)", "TIFF Image (*.tif)"})
        Me.Subfix_fn_lst.Location = New System.Drawing.Point(135, 50)
        Me.Subfix_fn_lst.Name = "Subfix_fn_lst"
        Me.Subfix_fn_lst.Size = New System.Drawing.Size(167, 23)
        Me.Subfix_fn_lst.TabIndex = 1
        '
        'Area_tab
        '
        Me.Area_tab.BackColor = System.Drawing.Color.Yellow
        Me.Area_tab.Controls.Add(Me.Area_rad_3)
        Me.Area_tab.Controls.Add(Me.Area_rad_2)
        Me.Area_tab.Controls.Add(Me.Area_rad_1)
        Me.Area_tab.Location = New System.Drawing.Point(4, 24)
        Me.Area_tab.Name = "Area_tab"
        Me.Area_tab.Size = New System.Drawing.Size(546, 253)
        Me.Area_tab.TabIndex = 3
        Me.Area_tab.Text = "Area Size"
        Me.Area_tab.UseVisualStyleBackColor = True
        '
        'Area_rad_3
        '
        Me.Area_rad_3.AutoSize = True
        Me.Area_rad_3.Location = New System.Drawing.Point(57, 66)
        Me.Area_rad_3.Name = "Area_rad_3"
        Me.Area_rad_3.Size = New System.Drawing.Size(123, 19)
        Me.Area_rad_3.TabIndex = 3
        Me.Area_rad_3.Text = "Rectangular Area"
        Me.Area_rad_3.UseVisualStyleBackColor = True
        '
        'Area_rad_2
        '
        Me.Area_rad_2.AutoSize = True
        Me.Area_rad_2.Checked = True
        Me.Area_rad_2.Location = New System.Drawing.Point(57, 43)
        Me.Area_rad_2.Name = "Area_rad_2"
        Me.Area_rad_2.Size = New System.Drawing.Size(89, 19)
        Me.Area_rad_2.TabIndex = 2
        Me.Area_rad_2.TabStop = True
        Me.Area_rad_2.Text = "Full Screen"
        Me.Area_rad_2.UseVisualStyleBackColor = True
        '
        'Area_rad_1
        '
        Me.Area_rad_1.AutoSize = True
        Me.Area_rad_1.Location = New System.Drawing.Point(57, 20)
        Me.Area_rad_1.Name = "Area_rad_1"
        Me.Area_rad_1.Size = New System.Drawing.Size(117, 19)
        Me.Area_rad_1.TabIndex = 0
        Me.Area_rad_1.Text = "Current Window"
        Me.Area_rad_1.UseVisualStyleBackColor = True
        '
        'Tababout
        '
        Me.Tababout.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Tababout.Controls.Add(Me.Label6)
        Me.Tababout.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tababout.Location = New System.Drawing.Point(4, 24)
        Me.Tababout.Name = "Tababout"
        Me.Tababout.Size = New System.Drawing.Size(546, 253)
        Me.Tababout.TabIndex = 4
        Me.Tababout.Text = "About"
        Me.Tababout.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(546, 253)
        Me.Label6.TabIndex = 0
        '
        'TabHelp
        '
        Me.TabHelp.Controls.Add(Me.RichTextBox1)
        Me.TabHelp.Location = New System.Drawing.Point(4, 24)
        Me.TabHelp.Name = "TabHelp"
        Me.TabHelp.Size = New System.Drawing.Size(546, 253)
        Me.TabHelp.TabIndex = 5
        Me.TabHelp.Text = "Help1"
        Me.TabHelp.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(546, 253)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'TabPHelp2
        '
        Me.TabPHelp2.Controls.Add(Me.RichTextBox2)
        Me.TabPHelp2.Location = New System.Drawing.Point(4, 24)
        Me.TabPHelp2.Name = "TabPHelp2"
        Me.TabPHelp2.Size = New System.Drawing.Size(546, 253)
        Me.TabPHelp2.TabIndex = 6
        Me.TabPHelp2.Text = "Help2"
        Me.TabPHelp2.UseVisualStyleBackColor = True
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.Color.Lime
        Me.RichTextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox2.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(546, 253)
        Me.RichTextBox2.TabIndex = 0
        Me.RichTextBox2.Text = ""
        '
        'Save_btn
        '
        Me.Save_btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Save_btn.Enabled = False
        Me.Save_btn.FlatAppearance.BorderSize = 3
        Me.Save_btn.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Save_btn.Location = New System.Drawing.Point(139, 355)
        Me.Save_btn.Name = "Save_btn"
        Me.Save_btn.Size = New System.Drawing.Size(113, 43)
        Me.Save_btn.TabIndex = 4
        Me.Save_btn.Text = "Save Configs"
        Me.Save_btn.UseVisualStyleBackColor = False
        '
        'Cancel_btn
        '
        Me.Cancel_btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Cancel_btn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_btn.FlatAppearance.BorderSize = 3
        Me.Cancel_btn.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_btn.Location = New System.Drawing.Point(270, 355)
        Me.Cancel_btn.Name = "Cancel_btn"
        Me.Cancel_btn.Size = New System.Drawing.Size(113, 43)
        Me.Cancel_btn.TabIndex = 5
        Me.Cancel_btn.Text = "Cancel"
        Me.Cancel_btn.UseVisualStyleBackColor = False
        '
        'Hide_btn
        '
        Me.Hide_btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Hide_btn.FlatAppearance.BorderSize = 3
        Me.Hide_btn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Hide_btn.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hide_btn.Location = New System.Drawing.Point(6, 355)
        Me.Hide_btn.Name = "Hide_btn"
        Me.Hide_btn.Size = New System.Drawing.Size(113, 43)
        Me.Hide_btn.TabIndex = 6
        Me.Hide_btn.Text = "Hide Me"
        Me.Hide_btn.UseVisualStyleBackColor = False
        '
        'Exit_btn
        '
        Me.Exit_btn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Exit_btn.FlatAppearance.BorderSize = 3
        Me.Exit_btn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exit_btn.ForeColor = System.Drawing.Color.Cyan
        Me.Exit_btn.Location = New System.Drawing.Point(401, 355)
        Me.Exit_btn.Name = "Exit_btn"
        Me.Exit_btn.Size = New System.Drawing.Size(113, 43)
        Me.Exit_btn.TabIndex = 7
        Me.Exit_btn.Text = "Exit"
        Me.Exit_btn.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.Cancel_btn
        Me.ClientSize = New System.Drawing.Size(557, 422)
        Me.ControlBox = False
        Me.Controls.Add(Me.Exit_btn)
        Me.Controls.Add(Me.Hide_btn)
        Me.Controls.Add(Me.Cancel_btn)
        Me.Controls.Add(Me.Save_btn)
        Me.Controls.Add(Me.Tabctrl)
        Me.Controls.Add(Me.Hotkey_tip)
        Me.Controls.Add(Me.Cap_Now_btn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Screen Snap_Shoot"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.Tabctrl.ResumeLayout(False)
        Me.Destination_tab.ResumeLayout(False)
        Me.Destination_tab.PerformLayout()
        Me.Hotkey_tab.ResumeLayout(False)
        Me.Hotkey_tab.PerformLayout()
        Me.Format_tab.ResumeLayout(False)
        Me.Format_tab.PerformLayout()
        Me.Area_tab.ResumeLayout(False)
        Me.Area_tab.PerformLayout()
        Me.Tababout.ResumeLayout(False)
        Me.TabHelp.ResumeLayout(False)
        Me.TabPHelp2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cap_Now_btn As System.Windows.Forms.Button
    Friend WithEvents Hotkey_tip As System.Windows.Forms.Label
    Friend WithEvents Tabctrl As System.Windows.Forms.TabControl
    Friend WithEvents Destination_tab As System.Windows.Forms.TabPage
    Friend WithEvents Hotkey_tab As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Dir_path_txt As System.Windows.Forms.TextBox
    Friend WithEvents Dir_path_btn As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Prefix_fn_txt As System.Windows.Forms.TextBox
    Friend WithEvents Save_btn As System.Windows.Forms.Button
    Friend WithEvents Cancel_btn As System.Windows.Forms.Button
    Friend WithEvents Shift_chk As System.Windows.Forms.CheckBox
    Friend WithEvents Ctrl_chk As System.Windows.Forms.CheckBox
    Friend WithEvents Alt_chk As System.Windows.Forms.CheckBox
    Friend WithEvents hotVkey_lst As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Hide_btn As System.Windows.Forms.Button
    Friend WithEvents Exit_btn As System.Windows.Forms.Button
    Friend WithEvents Format_tab As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Subfix_fn_lst As System.Windows.Forms.ComboBox
    Friend WithEvents Area_tab As System.Windows.Forms.TabPage
    Friend WithEvents Area_rad_3 As System.Windows.Forms.RadioButton
    Friend WithEvents Area_rad_2 As System.Windows.Forms.RadioButton
    Friend WithEvents Area_rad_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Tababout As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabHelp As System.Windows.Forms.TabPage
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPHelp2 As System.Windows.Forms.TabPage
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
End Class
