<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlBrowse
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim Panel1 As System.Windows.Forms.Panel
        Dim Panel2 As System.Windows.Forms.Panel
        Me.TxtPath = New System.Windows.Forms.TextBox
        Me.CmdBrowse = New System.Windows.Forms.Button
        Me.CmdDelDir = New System.Windows.Forms.Button
        Me.CmdRmvDir = New System.Windows.Forms.Button
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.Lst = New System.Windows.Forms.ListBox
        Me.DiagDir = New System.Windows.Forms.FolderBrowserDialog
        Panel1 = New System.Windows.Forms.Panel
        Panel2 = New System.Windows.Forms.Panel
        Panel1.SuspendLayout()
        Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Panel1.Controls.Add(Me.TxtPath)
        Panel1.Controls.Add(Me.CmdBrowse)
        Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Panel1.Location = New System.Drawing.Point(0, 0)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(339, 20)
        Panel1.TabIndex = 0
        '
        'TxtPath
        '
        Me.TxtPath.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtPath.Location = New System.Drawing.Point(0, 0)
        Me.TxtPath.Name = "TxtPath"
        Me.TxtPath.ReadOnly = True
        Me.TxtPath.Size = New System.Drawing.Size(307, 20)
        Me.TxtPath.TabIndex = 0
        '
        'CmdBrowse
        '
        Me.CmdBrowse.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdBrowse.Location = New System.Drawing.Point(307, 0)
        Me.CmdBrowse.Name = "CmdBrowse"
        Me.CmdBrowse.Size = New System.Drawing.Size(32, 20)
        Me.CmdBrowse.TabIndex = 1
        Me.CmdBrowse.Text = "..."
        Me.CmdBrowse.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Panel2.Controls.Add(Me.CmdDelDir)
        Panel2.Controls.Add(Me.CmdRmvDir)
        Panel2.Controls.Add(Me.CmdAdd)
        Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Panel2.Location = New System.Drawing.Point(0, 20)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(47, 229)
        Panel2.TabIndex = 1
        '
        'CmdDelDir
        '
        Me.CmdDelDir.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CmdDelDir.Image = My.Resources.Resources.DelDir
        Me.CmdDelDir.Location = New System.Drawing.Point(0, 189)
        Me.CmdDelDir.Name = "CmdDelDir"
        Me.CmdDelDir.Size = New System.Drawing.Size(47, 40)
        Me.CmdDelDir.TabIndex = 2
        Me.CmdDelDir.UseVisualStyleBackColor = True
        '
        'CmdRmvDir
        '
        Me.CmdRmvDir.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmdRmvDir.Image = My.Resources.Resources.RmvDir
        Me.CmdRmvDir.Location = New System.Drawing.Point(0, 40)
        Me.CmdRmvDir.Name = "CmdRmvDir"
        Me.CmdRmvDir.Size = New System.Drawing.Size(47, 40)
        Me.CmdRmvDir.TabIndex = 1
        Me.CmdRmvDir.UseVisualStyleBackColor = True
        '
        'CmdAdd
        '
        Me.CmdAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmdAdd.Image = My.Resources.Resources.AddDir
        Me.CmdAdd.Location = New System.Drawing.Point(0, 0)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Size = New System.Drawing.Size(47, 40)
        Me.CmdAdd.TabIndex = 0
        Me.CmdAdd.UseVisualStyleBackColor = True
        '
        'Lst
        '
        Me.Lst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lst.FormattingEnabled = True
        Me.Lst.Location = New System.Drawing.Point(47, 20)
        Me.Lst.Name = "Lst"
        Me.Lst.Size = New System.Drawing.Size(292, 225)
        Me.Lst.Sorted = True
        Me.Lst.TabIndex = 2
        '
        'DiagDir
        '
        Me.DiagDir.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'CtlBrowse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lst)
        Me.Controls.Add(Panel2)
        Me.Controls.Add(Panel1)
        Me.MinimumSize = New System.Drawing.Size(140, 141)
        Me.Name = "CtlBrowse"
        Me.Size = New System.Drawing.Size(339, 249)
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmdDelDir As System.Windows.Forms.Button
    Friend WithEvents CmdRmvDir As System.Windows.Forms.Button
    Friend WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents Lst As System.Windows.Forms.ListBox
    Friend WithEvents TxtPath As System.Windows.Forms.TextBox
    Friend WithEvents CmdBrowse As System.Windows.Forms.Button
    Friend WithEvents DiagDir As System.Windows.Forms.FolderBrowserDialog

End Class
