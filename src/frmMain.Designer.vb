Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabCurrent As System.Windows.Forms.TabPage
    Friend WithEvents tabNew As System.Windows.Forms.TabPage
    Friend WithEvents prgProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents dtpAssign As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTimeAssign As System.Windows.Forms.Label
    Friend WithEvents lblTimeDue As System.Windows.Forms.Label
    Friend WithEvents dtpDue As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lstName As System.Windows.Forms.ListBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabCurrent = New System.Windows.Forms.TabPage()
        Me.lstName = New System.Windows.Forms.ListBox()
        Me.prgProgress = New System.Windows.Forms.ProgressBar()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.tabNew = New System.Windows.Forms.TabPage()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.lblTimeDue = New System.Windows.Forms.Label()
        Me.dtpDue = New System.Windows.Forms.DateTimePicker()
        Me.lblTimeAssign = New System.Windows.Forms.Label()
        Me.dtpAssign = New System.Windows.Forms.DateTimePicker()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.tabCurrent.SuspendLayout()
        Me.tabNew.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabCurrent)
        Me.TabControl1.Controls.Add(Me.tabNew)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(304, 201)
        Me.TabControl1.TabIndex = 4
        '
        'tabCurrent
        '
        Me.tabCurrent.Controls.Add(Me.lstName)
        Me.tabCurrent.Controls.Add(Me.prgProgress)
        Me.tabCurrent.Controls.Add(Me.txtTime)
        Me.tabCurrent.Location = New System.Drawing.Point(4, 22)
        Me.tabCurrent.Name = "tabCurrent"
        Me.tabCurrent.Size = New System.Drawing.Size(296, 175)
        Me.tabCurrent.TabIndex = 0
        Me.tabCurrent.Text = "Current"
        '
        'lstName
        '
        Me.lstName.DisplayMember = "Name"
        Me.lstName.Location = New System.Drawing.Point(8, 64)
        Me.lstName.Name = "lstName"
        Me.lstName.Size = New System.Drawing.Size(280, 108)
        Me.lstName.TabIndex = 4
        '
        'prgProgress
        '
        Me.prgProgress.Location = New System.Drawing.Point(8, 32)
        Me.prgProgress.Name = "prgProgress"
        Me.prgProgress.Size = New System.Drawing.Size(280, 16)
        Me.prgProgress.TabIndex = 3
        '
        'txtTime
        '
        Me.txtTime.Location = New System.Drawing.Point(8, 8)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(280, 20)
        Me.txtTime.TabIndex = 2
        Me.txtTime.Text = ""
        '
        'tabNew
        '
        Me.tabNew.Controls.Add(Me.cmdSave)
        Me.tabNew.Controls.Add(Me.lblTimeDue)
        Me.tabNew.Controls.Add(Me.dtpDue)
        Me.tabNew.Controls.Add(Me.lblTimeAssign)
        Me.tabNew.Controls.Add(Me.dtpAssign)
        Me.tabNew.Controls.Add(Me.lblName)
        Me.tabNew.Controls.Add(Me.txtName)
        Me.tabNew.Location = New System.Drawing.Point(4, 22)
        Me.tabNew.Name = "tabNew"
        Me.tabNew.Size = New System.Drawing.Size(296, 175)
        Me.tabNew.TabIndex = 1
        Me.tabNew.Text = "New Assignment"
        '
        'cmdSave
        '
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Location = New System.Drawing.Point(8, 136)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(280, 32)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "Save Assignment for Count Down"
        '
        'lblTimeDue
        '
        Me.lblTimeDue.Location = New System.Drawing.Point(8, 80)
        Me.lblTimeDue.Name = "lblTimeDue"
        Me.lblTimeDue.Size = New System.Drawing.Size(112, 16)
        Me.lblTimeDue.TabIndex = 5
        Me.lblTimeDue.Text = "Date/Time Due:"
        '
        'dtpDue
        '
        Me.dtpDue.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpDue.Location = New System.Drawing.Point(120, 79)
        Me.dtpDue.Name = "dtpDue"
        Me.dtpDue.Size = New System.Drawing.Size(168, 20)
        Me.dtpDue.TabIndex = 4
        '
        'lblTimeAssign
        '
        Me.lblTimeAssign.Location = New System.Drawing.Point(8, 44)
        Me.lblTimeAssign.Name = "lblTimeAssign"
        Me.lblTimeAssign.Size = New System.Drawing.Size(112, 16)
        Me.lblTimeAssign.TabIndex = 3
        Me.lblTimeAssign.Text = "Date/Time Assigned:"
        '
        'dtpAssign
        '
        Me.dtpAssign.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpAssign.Location = New System.Drawing.Point(120, 40)
        Me.dtpAssign.Name = "dtpAssign"
        Me.dtpAssign.Size = New System.Drawing.Size(168, 20)
        Me.dtpAssign.TabIndex = 2
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(8, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(112, 16)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "Name of Assignment:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(120, 7)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(168, 20)
        Me.txtName.TabIndex = 0
        Me.txtName.Text = ""
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(304, 201)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmMain"
        Me.Text = "Form1"
        Me.TabControl1.ResumeLayout(False)
        Me.tabCurrent.ResumeLayout(False)
        Me.tabNew.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
