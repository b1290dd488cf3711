<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.HeaderPictureBox = New System.Windows.Forms.PictureBox()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.TopSeparator = New System.Windows.Forms.Label()
        Me.BottomSeparator = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.StoreToDoItemsCheckBox = New System.Windows.Forms.CheckBox()
        Me.StoreNoteLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.UserNameLabel = New System.Windows.Forms.Label()
        Me.UserNameTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.SyncFreqLabel = New System.Windows.Forms.Label()
        Me.SyncFreqComboBox = New System.Windows.Forms.ComboBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.AlertsCheckBox = New System.Windows.Forms.CheckBox()
        Me.LastMessageLabel = New System.Windows.Forms.Label()
        Me.HeadingLabel = New System.Windows.Forms.Label()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeaderPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(12, 332)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(160, 62)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'HeaderPictureBox
        '
        Me.HeaderPictureBox.Image = CType(resources.GetObject("HeaderPictureBox.Image"), System.Drawing.Image)
        Me.HeaderPictureBox.Location = New System.Drawing.Point(12, -3)
        Me.HeaderPictureBox.Name = "HeaderPictureBox"
        Me.HeaderPictureBox.Size = New System.Drawing.Size(160, 77)
        Me.HeaderPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HeaderPictureBox.TabIndex = 1
        Me.HeaderPictureBox.TabStop = False
        '
        'InfoLabel
        '
        Me.InfoLabel.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.Location = New System.Drawing.Point(184, 332)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(272, 62)
        Me.InfoLabel.TabIndex = 2
        Me.InfoLabel.Text = "ការឧបត្ថម្ភរបស់សហគមន៍"
        Me.InfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TopSeparator
        '
        Me.TopSeparator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TopSeparator.Location = New System.Drawing.Point(12, 91)
        Me.TopSeparator.Name = "TopSeparator"
        Me.TopSeparator.Size = New System.Drawing.Size(446, 2)
        Me.TopSeparator.TabIndex = 3
        '
        'BottomSeparator
        '
        Me.BottomSeparator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BottomSeparator.Location = New System.Drawing.Point(12, 314)
        Me.BottomSeparator.Name = "BottomSeparator"
        Me.BottomSeparator.Size = New System.Drawing.Size(446, 2)
        Me.BottomSeparator.TabIndex = 4
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Khmer OS", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(241, 9)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(174, 17)
        Me.TitleLabel.TabIndex = 5
        Me.TitleLabel.Text = "ព័ត៌មានអំពីផលិតផល"
        '
        'VersionLabel
        '
        Me.VersionLabel.Location = New System.Drawing.Point(246, 36)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(167, 23)
        Me.VersionLabel.TabIndex = 6
        Me.VersionLabel.Text = "Version : 1.0.0.12757"
        Me.VersionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StoreToDoItemsCheckBox
        '
        Me.StoreToDoItemsCheckBox.Location = New System.Drawing.Point(12, 104)
        Me.StoreToDoItemsCheckBox.Name = "StoreToDoItemsCheckBox"
        Me.StoreToDoItemsCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StoreToDoItemsCheckBox.Size = New System.Drawing.Size(265, 20)
        Me.StoreToDoItemsCheckBox.TabIndex = 7
        Me.StoreToDoItemsCheckBox.Text = "រក្សាទុក To Do ចូល Outlook"
        Me.StoreToDoItemsCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StoreToDoItemsCheckBox.UseVisualStyleBackColor = True
        '
        'StoreNoteLabel
        '
        Me.StoreNoteLabel.Font = New System.Drawing.Font("Khmer OS", 7.0!)
        Me.StoreNoteLabel.Location = New System.Drawing.Point(283, 107)
        Me.StoreNoteLabel.Name = "StoreNoteLabel"
        Me.StoreNoteLabel.Size = New System.Drawing.Size(147, 17)
        Me.StoreNoteLabel.TabIndex = 8
        Me.StoreNoteLabel.Text = "(ឃ្លាំងអាចនឹងមានកុំព្យូទ័ត)"
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(381, 277)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "យល់ព្រម"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(300, 277)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 10
        Me.CancelButton.Text = "បោះបង់"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'UserNameLabel
        '
        Me.UserNameLabel.Location = New System.Drawing.Point(12, 130)
        Me.UserNameLabel.Name = "UserNameLabel"
        Me.UserNameLabel.Size = New System.Drawing.Size(228, 15)
        Me.UserNameLabel.TabIndex = 11
        Me.UserNameLabel.Text = "ឈ្មោះអ្នកប្រើប្រាស់ Teamworks"
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.Location = New System.Drawing.Point(258, 127)
        Me.UserNameTextBox.MaxLength = 100
        Me.UserNameTextBox.Name = "UserNameTextBox"
        Me.UserNameTextBox.Size = New System.Drawing.Size(198, 20)
        Me.UserNameTextBox.TabIndex = 12
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(258, 153)
        Me.PasswordTextBox.MaxLength = 25
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(198, 20)
        Me.PasswordTextBox.TabIndex = 14
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Location = New System.Drawing.Point(12, 156)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(228, 15)
        Me.PasswordLabel.TabIndex = 13
        Me.PasswordLabel.Text = "ពាក្យសម្ងាត់ Teamworks"
        '
        'SyncFreqLabel
        '
        Me.SyncFreqLabel.Location = New System.Drawing.Point(12, 181)
        Me.SyncFreqLabel.Name = "SyncFreqLabel"
        Me.SyncFreqLabel.Size = New System.Drawing.Size(228, 15)
        Me.SyncFreqLabel.TabIndex = 15
        Me.SyncFreqLabel.Text = "រវាងលេខពេលសូមផ្ញើ ឬទទួលទិន្នន័យ"
        '
        'SyncFreqComboBox
        '
        Me.SyncFreqComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SyncFreqComboBox.FormattingEnabled = True
        Me.SyncFreqComboBox.Items.AddRange(New Object() {"ពាក់កណ្ដាលម៉ោង", "មួយម៉ោង", "ពីរម៉ោង", "បីម៉ោង"})
        Me.SyncFreqComboBox.Location = New System.Drawing.Point(258, 178)
        Me.SyncFreqComboBox.Name = "SyncFreqComboBox"
        Me.SyncFreqComboBox.Size = New System.Drawing.Size(121, 21)
        Me.SyncFreqComboBox.TabIndex = 16
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(15, 277)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(110, 23)
        Me.ResetButton.TabIndex = 17
        Me.ResetButton.Text = "សម្អាត Outlook"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'AlertsCheckBox
        '
        Me.AlertsCheckBox.Checked = True
        Me.AlertsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AlertsCheckBox.Location = New System.Drawing.Point(12, 205)
        Me.AlertsCheckBox.Name = "AlertsCheckBox"
        Me.AlertsCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.AlertsCheckBox.Size = New System.Drawing.Size(265, 20)
        Me.AlertsCheckBox.TabIndex = 18
        Me.AlertsCheckBox.Text = "ក្រក្រងសារការជូនដំណឹង Toast Popup"
        Me.AlertsCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AlertsCheckBox.UseVisualStyleBackColor = True
        '
        'LastMessageLabel
        '
        Me.LastMessageLabel.Location = New System.Drawing.Point(15, 252)
        Me.LastMessageLabel.Name = "LastMessageLabel"
        Me.LastMessageLabel.Size = New System.Drawing.Size(441, 22)
        Me.LastMessageLabel.TabIndex = 19
        Me.LastMessageLabel.Text = "សារចុងក្រោយ"
        Me.LastMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HeadingLabel
        '
        Me.HeadingLabel.AutoSize = True
        Me.HeadingLabel.Font = New System.Drawing.Font("Khmer OS Siemreap", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeadingLabel.Location = New System.Drawing.Point(307, 59)
        Me.HeadingLabel.Name = "HeadingLabel"
        Me.HeadingLabel.Size = New System.Drawing.Size(48, 17)
        Me.HeadingLabel.TabIndex = 20
        Me.HeadingLabel.Text = "v.0.001"
        Me.HeadingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SettingsForm
        '
        Me.AcceptButton = Me.SaveButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(479, 403)
        Me.Controls.Add(Me.HeadingLabel)
        Me.Controls.Add(Me.LastMessageLabel)
        Me.Controls.Add(Me.AlertsCheckBox)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SyncFreqComboBox)
        Me.Controls.Add(Me.SyncFreqLabel)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UserNameTextBox)
        Me.Controls.Add(Me.UserNameLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.StoreNoteLabel)
        Me.Controls.Add(Me.StoreToDoItemsCheckBox)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.BottomSeparator)
        Me.Controls.Add(Me.TopSeparator)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.HeaderPictureBox)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ជម្រើស"
        Me.TopMost = True
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeaderPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents HeaderPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents TopSeparator As System.Windows.Forms.Label
    Friend WithEvents BottomSeparator As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents StoreToDoItemsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StoreNoteLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
    Friend WithEvents UserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents SyncFreqLabel As System.Windows.Forms.Label
    Friend WithEvents SyncFreqComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents AlertsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LastMessageLabel As System.Windows.Forms.Label
    Friend WithEvents HeadingLabel As System.Windows.Forms.Label
End Class
