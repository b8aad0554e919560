<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.lblKidsName = New System.Windows.Forms.Label
        Me.lblTimeLeft = New System.Windows.Forms.Label
        Me.picAd = New System.Windows.Forms.PictureBox
        Me.btnSettings = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.tmrTurn = New System.Windows.Forms.Timer(Me.components)
        Me.lvKids = New System.Windows.Forms.ListView
        Me.colName = New System.Windows.Forms.ColumnHeader
        Me.colMinutes = New System.Windows.Forms.ColumnHeader
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.lblAddKid = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.nudMinutes = New System.Windows.Forms.NumericUpDown
        Me.btnAdd = New System.Windows.Forms.Button
        Me.ckUsePassword = New System.Windows.Forms.CheckBox
        Me.btnChangePassword = New System.Windows.Forms.Button
        Me.ckCheckForUpdate = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        CType(Me.picAd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblKidsName
        '
        Me.lblKidsName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKidsName.ForeColor = System.Drawing.Color.Blue
        Me.lblKidsName.Location = New System.Drawing.Point(3, 1)
        Me.lblKidsName.Name = "lblKidsName"
        Me.lblKidsName.Size = New System.Drawing.Size(200, 18)
        Me.lblKidsName.TabIndex = 0
        '
        'lblTimeLeft
        '
        Me.lblTimeLeft.Location = New System.Drawing.Point(3, 19)
        Me.lblTimeLeft.Name = "lblTimeLeft"
        Me.lblTimeLeft.Size = New System.Drawing.Size(200, 15)
        Me.lblTimeLeft.TabIndex = 1
        '
        'picAd
        '
        Me.picAd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picAd.Location = New System.Drawing.Point(208, 1)
        Me.picAd.Name = "picAd"
        Me.picAd.Size = New System.Drawing.Size(234, 33)
        Me.picAd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAd.TabIndex = 2
        Me.picAd.TabStop = False
        '
        'btnSettings
        '
        Me.btnSettings.Location = New System.Drawing.Point(448, 5)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(64, 24)
        Me.btnSettings.TabIndex = 3
        Me.btnSettings.Text = "Settings"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(516, 5)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(48, 24)
        Me.btnHelp.TabIndex = 4
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'tmrTurn
        '
        Me.tmrTurn.Enabled = True
        Me.tmrTurn.Interval = 1000
        '
        'lvKids
        '
        Me.lvKids.CheckBoxes = True
        Me.lvKids.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colMinutes})
        Me.lvKids.FullRowSelect = True
        Me.lvKids.HideSelection = False
        Me.lvKids.Location = New System.Drawing.Point(3, 40)
        Me.lvKids.MultiSelect = False
        Me.lvKids.Name = "lvKids"
        Me.lvKids.Size = New System.Drawing.Size(300, 135)
        Me.lvKids.TabIndex = 5
        Me.lvKids.UseCompatibleStateImageBehavior = False
        Me.lvKids.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Text = "Active / Name"
        Me.colName.Width = 200
        '
        'colMinutes
        '
        Me.colMinutes.Text = "Minutes"
        Me.colMinutes.Width = 80
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(309, 40)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(64, 24)
        Me.btnUp.TabIndex = 6
        Me.btnUp.Text = "Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(309, 70)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(64, 24)
        Me.btnDown.TabIndex = 7
        Me.btnDown.Text = "Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(309, 100)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(64, 24)
        Me.btnRemove.TabIndex = 8
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'lblAddKid
        '
        Me.lblAddKid.Location = New System.Drawing.Point(3, 180)
        Me.lblAddKid.Name = "lblAddKid"
        Me.lblAddKid.Size = New System.Drawing.Size(220, 15)
        Me.lblAddKid.TabIndex = 9
        Me.lblAddKid.Text = "Name and minutes of a turn:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(3, 198)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(150, 20)
        Me.txtName.TabIndex = 10
        '
        'nudMinutes
        '
        Me.nudMinutes.Location = New System.Drawing.Point(159, 198)
        Me.nudMinutes.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudMinutes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMinutes.Name = "nudMinutes"
        Me.nudMinutes.Size = New System.Drawing.Size(60, 20)
        Me.nudMinutes.TabIndex = 11
        Me.nudMinutes.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(225, 196)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 24)
        Me.btnAdd.TabIndex = 12
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'ckUsePassword
        '
        Me.ckUsePassword.AutoSize = True
        Me.ckUsePassword.Location = New System.Drawing.Point(390, 44)
        Me.ckUsePassword.Name = "ckUsePassword"
        Me.ckUsePassword.Size = New System.Drawing.Size(92, 17)
        Me.ckUsePassword.TabIndex = 13
        Me.ckUsePassword.Text = "Use password"
        Me.ckUsePassword.UseVisualStyleBackColor = True
        '
        'btnChangePassword
        '
        Me.btnChangePassword.Location = New System.Drawing.Point(390, 66)
        Me.btnChangePassword.Name = "btnChangePassword"
        Me.btnChangePassword.Size = New System.Drawing.Size(120, 24)
        Me.btnChangePassword.TabIndex = 14
        Me.btnChangePassword.Text = "Change password"
        Me.btnChangePassword.UseVisualStyleBackColor = True
        '
        'ckCheckForUpdate
        '
        Me.ckCheckForUpdate.AutoSize = True
        Me.ckCheckForUpdate.Location = New System.Drawing.Point(390, 100)
        Me.ckCheckForUpdate.Name = "ckCheckForUpdate"
        Me.ckCheckForUpdate.Size = New System.Drawing.Size(115, 17)
        Me.ckCheckForUpdate.TabIndex = 15
        Me.ckCheckForUpdate.Text = "Check for updates"
        Me.ckCheckForUpdate.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(390, 196)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 24)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(568, 226)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.ckCheckForUpdate)
        Me.Controls.Add(Me.btnChangePassword)
        Me.Controls.Add(Me.ckUsePassword)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.nudMinutes)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblAddKid)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.lvKids)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.picAd)
        Me.Controls.Add(Me.lblTimeLeft)
        Me.Controls.Add(Me.lblKidsName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.picAd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblKidsName As System.Windows.Forms.Label
    Friend WithEvents lblTimeLeft As System.Windows.Forms.Label
    Friend WithEvents picAd As System.Windows.Forms.PictureBox
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents tmrTurn As System.Windows.Forms.Timer
    Friend WithEvents lvKids As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colMinutes As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lblAddKid As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents nudMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents ckUsePassword As System.Windows.Forms.CheckBox
    Friend WithEvents btnChangePassword As System.Windows.Forms.Button
    Friend WithEvents ckCheckForUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
