<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrinc
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GroupBox1 As System.Windows.Forms.GroupBox
        Dim GroupBox4 As System.Windows.Forms.GroupBox
        Dim GroupBox3 As System.Windows.Forms.GroupBox
        Dim GroupBox2 As System.Windows.Forms.GroupBox
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim GroupBox5 As System.Windows.Forms.GroupBox
        Dim TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
        Dim Label5 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Panel2 As System.Windows.Forms.Panel
        Dim TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
        Dim Panel3 As System.Windows.Forms.Panel
        Dim Label6 As System.Windows.Forms.Label
        Dim Panel4 As System.Windows.Forms.Panel
        Dim Label7 As System.Windows.Forms.Label
        Dim Panel5 As System.Windows.Forms.Panel
        Dim Label8 As System.Windows.Forms.Label
        Dim Panel1 As System.Windows.Forms.Panel
        Dim GroupBox7 As System.Windows.Forms.GroupBox
        Dim TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
        Me.Browse1 = New DiffRep.CtlBrowse
        Me.Browse2 = New DiffRep.CtlBrowse
        Me.LVResult = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ImgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.ChkDiff = New System.Windows.Forms.CheckBox
        Me.ChkRep2 = New System.Windows.Forms.CheckBox
        Me.ChkRep1 = New System.Windows.Forms.CheckBox
        Me.ChkErrFileOpen = New System.Windows.Forms.CheckBox
        Me.CmdDel1 = New System.Windows.Forms.Button
        Me.CmdCopy1 = New System.Windows.Forms.Button
        Me.CmdDel2 = New System.Windows.Forms.Button
        Me.CmdCopy2 = New System.Windows.Forms.Button
        Me.CmdOpen1 = New System.Windows.Forms.Button
        Me.CmdOpen2 = New System.Windows.Forms.Button
        Me.Txt1MD5 = New System.Windows.Forms.TextBox
        Me.Txt1Size = New System.Windows.Forms.TextBox
        Me.Txt1Attr = New System.Windows.Forms.TextBox
        Me.Txt1Modif = New System.Windows.Forms.TextBox
        Me.Txt1Create = New System.Windows.Forms.TextBox
        Me.Txt2MD5 = New System.Windows.Forms.TextBox
        Me.Txt2Size = New System.Windows.Forms.TextBox
        Me.Txt2Attr = New System.Windows.Forms.TextBox
        Me.Txt2Modif = New System.Windows.Forms.TextBox
        Me.Txt2Create = New System.Windows.Forms.TextBox
        Me.CmdWork = New System.Windows.Forms.Button
        Me.CmdAbout = New System.Windows.Forms.Button
        Me.GPProgress = New System.Windows.Forms.GroupBox
        Me.PBFiles = New System.Windows.Forms.ProgressBar
        Me.LblDir = New System.Windows.Forms.Label
        Me.PBDir = New System.Windows.Forms.ProgressBar
        Me.LblProgress = New System.Windows.Forms.Label
        Me.TRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.ChkSimplCtrl = New System.Windows.Forms.CheckBox
        GroupBox1 = New System.Windows.Forms.GroupBox
        GroupBox4 = New System.Windows.Forms.GroupBox
        GroupBox3 = New System.Windows.Forms.GroupBox
        GroupBox2 = New System.Windows.Forms.GroupBox
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        GroupBox5 = New System.Windows.Forms.GroupBox
        TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Label5 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Panel2 = New System.Windows.Forms.Panel
        TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Panel3 = New System.Windows.Forms.Panel
        Label6 = New System.Windows.Forms.Label
        Panel4 = New System.Windows.Forms.Panel
        Label7 = New System.Windows.Forms.Label
        Panel5 = New System.Windows.Forms.Panel
        Label8 = New System.Windows.Forms.Label
        Panel1 = New System.Windows.Forms.Panel
        GroupBox7 = New System.Windows.Forms.GroupBox
        TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        GroupBox1.SuspendLayout()
        GroupBox2.SuspendLayout()
        GroupBox3.SuspendLayout()
        TableLayoutPanel1.SuspendLayout()
        GroupBox4.SuspendLayout()
        GroupBox5.SuspendLayout()
        TableLayoutPanel2.SuspendLayout()
        Panel2.SuspendLayout()
        TableLayoutPanel4.SuspendLayout()
        Panel3.SuspendLayout()
        Panel4.SuspendLayout()
        Panel5.SuspendLayout()
        Panel1.SuspendLayout()
        GroupBox7.SuspendLayout()
        TableLayoutPanel3.SuspendLayout()
        Me.GPProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(Me.Browse1)
        GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox1.Location = New System.Drawing.Point(3, 3)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(327, 170)
        GroupBox1.TabIndex = 0
        GroupBox1.TabStop = False
        GroupBox1.Text = "Dossiers 1"
        '
        'Browse1
        '
        Me.Browse1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Browse1.Location = New System.Drawing.Point(3, 16)
        Me.Browse1.MinimumSize = New System.Drawing.Size(140, 141)
        Me.Browse1.Name = "Browse1"
        Me.Browse1.Size = New System.Drawing.Size(321, 151)
        Me.Browse1.TabIndex = 0
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(Me.Browse2)
        GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox2.Location = New System.Drawing.Point(3, 179)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(327, 171)
        GroupBox2.TabIndex = 1
        GroupBox2.TabStop = False
        GroupBox2.Text = "Dossiers 2"
        '
        'Browse2
        '
        Me.Browse2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Browse2.Location = New System.Drawing.Point(3, 16)
        Me.Browse2.MinimumSize = New System.Drawing.Size(140, 141)
        Me.Browse2.Name = "Browse2"
        Me.Browse2.Size = New System.Drawing.Size(321, 152)
        Me.Browse2.TabIndex = 0
        '
        'GroupBox3
        '
        GroupBox3.Controls.Add(TableLayoutPanel1)
        GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox3.Location = New System.Drawing.Point(0, 0)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(339, 372)
        GroupBox3.TabIndex = 2
        GroupBox3.TabStop = False
        GroupBox3.Text = "Dossiers"
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 1
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.Controls.Add(GroupBox1, 0, 0)
        TableLayoutPanel1.Controls.Add(GroupBox2, 0, 1)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 2
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(333, 353)
        TableLayoutPanel1.TabIndex = 0
        '
        'GroupBox4
        '
        GroupBox4.Controls.Add(Me.LVResult)
        GroupBox4.Controls.Add(GroupBox5)
        GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox4.Location = New System.Drawing.Point(339, 0)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New System.Drawing.Size(461, 557)
        GroupBox4.TabIndex = 3
        GroupBox4.TabStop = False
        GroupBox4.Text = "Résultats"
        '
        'LVResult
        '
        Me.LVResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.LVResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVResult.HideSelection = False
        Me.LVResult.LargeImageList = Me.ImgLst
        Me.LVResult.Location = New System.Drawing.Point(3, 16)
        Me.LVResult.Name = "LVResult"
        Me.LVResult.Size = New System.Drawing.Size(455, 237)
        Me.LVResult.SmallImageList = Me.ImgLst
        Me.LVResult.TabIndex = 2
        Me.LVResult.UseCompatibleStateImageBehavior = False
        Me.LVResult.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Groupe1"
        Me.ColumnHeader1.Width = 220
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Groupe2"
        Me.ColumnHeader2.Width = 220
        '
        'ImgLst
        '
        Me.ImgLst.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImgLst.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgLst.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox5
        '
        GroupBox5.Controls.Add(TableLayoutPanel2)
        GroupBox5.Controls.Add(Panel2)
        GroupBox5.Dock = System.Windows.Forms.DockStyle.Bottom
        GroupBox5.Location = New System.Drawing.Point(3, 253)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New System.Drawing.Size(455, 301)
        GroupBox5.TabIndex = 1
        GroupBox5.TabStop = False
        GroupBox5.Text = "Propriétés"
        '
        'TableLayoutPanel2
        '
        TableLayoutPanel2.ColumnCount = 2
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.Controls.Add(Me.ChkDiff, 0, 1)
        TableLayoutPanel2.Controls.Add(Me.ChkRep2, 1, 0)
        TableLayoutPanel2.Controls.Add(Me.ChkRep1, 0, 0)
        TableLayoutPanel2.Controls.Add(Me.ChkErrFileOpen, 1, 1)
        TableLayoutPanel2.Controls.Add(Me.CmdDel1, 0, 4)
        TableLayoutPanel2.Controls.Add(Me.CmdCopy1, 0, 3)
        TableLayoutPanel2.Controls.Add(Me.CmdDel2, 1, 4)
        TableLayoutPanel2.Controls.Add(Me.CmdCopy2, 1, 3)
        TableLayoutPanel2.Controls.Add(Me.CmdOpen1, 0, 2)
        TableLayoutPanel2.Controls.Add(Me.CmdOpen2, 1, 2)
        TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel2.Location = New System.Drawing.Point(3, 136)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 5
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        TableLayoutPanel2.Size = New System.Drawing.Size(449, 162)
        TableLayoutPanel2.TabIndex = 4
        '
        'ChkDiff
        '
        Me.ChkDiff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkDiff.Enabled = False
        Me.ChkDiff.Location = New System.Drawing.Point(3, 39)
        Me.ChkDiff.Name = "ChkDiff"
        Me.ChkDiff.Size = New System.Drawing.Size(218, 30)
        Me.ChkDiff.TabIndex = 3
        Me.ChkDiff.Text = "Présent dans les 2 dossiers, mais différent"
        Me.ChkDiff.UseVisualStyleBackColor = True
        '
        'ChkRep2
        '
        Me.ChkRep2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkRep2.Enabled = False
        Me.ChkRep2.Location = New System.Drawing.Point(227, 3)
        Me.ChkRep2.Name = "ChkRep2"
        Me.ChkRep2.Size = New System.Drawing.Size(219, 30)
        Me.ChkRep2.TabIndex = 0
        Me.ChkRep2.Text = "Existe dans les dossiers 2"
        Me.ChkRep2.UseVisualStyleBackColor = True
        '
        'ChkRep1
        '
        Me.ChkRep1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkRep1.Enabled = False
        Me.ChkRep1.Location = New System.Drawing.Point(3, 3)
        Me.ChkRep1.Name = "ChkRep1"
        Me.ChkRep1.Size = New System.Drawing.Size(218, 30)
        Me.ChkRep1.TabIndex = 1
        Me.ChkRep1.Text = "Existe dans les dossiers 1"
        Me.ChkRep1.UseVisualStyleBackColor = True
        '
        'ChkErrFileOpen
        '
        Me.ChkErrFileOpen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkErrFileOpen.Enabled = False
        Me.ChkErrFileOpen.Location = New System.Drawing.Point(227, 39)
        Me.ChkErrFileOpen.Name = "ChkErrFileOpen"
        Me.ChkErrFileOpen.Size = New System.Drawing.Size(219, 30)
        Me.ChkErrFileOpen.TabIndex = 2
        Me.ChkErrFileOpen.Text = "Erreur à l'ouverture du fichier"
        Me.ChkErrFileOpen.UseVisualStyleBackColor = True
        '
        'CmdDel1
        '
        Me.CmdDel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdDel1.Enabled = False
        Me.CmdDel1.Location = New System.Drawing.Point(3, 135)
        Me.CmdDel1.Name = "CmdDel1"
        Me.CmdDel1.Size = New System.Drawing.Size(218, 24)
        Me.CmdDel1.TabIndex = 6
        Me.CmdDel1.Text = "Supprimer dans 1"
        Me.CmdDel1.UseVisualStyleBackColor = True
        '
        'CmdCopy1
        '
        Me.CmdCopy1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdCopy1.Enabled = False
        Me.CmdCopy1.Location = New System.Drawing.Point(3, 105)
        Me.CmdCopy1.Name = "CmdCopy1"
        Me.CmdCopy1.Size = New System.Drawing.Size(218, 24)
        Me.CmdCopy1.TabIndex = 4
        Me.CmdCopy1.Text = "Copier vers 1"
        Me.CmdCopy1.UseVisualStyleBackColor = True
        '
        'CmdDel2
        '
        Me.CmdDel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdDel2.Enabled = False
        Me.CmdDel2.Location = New System.Drawing.Point(227, 135)
        Me.CmdDel2.Name = "CmdDel2"
        Me.CmdDel2.Size = New System.Drawing.Size(219, 24)
        Me.CmdDel2.TabIndex = 7
        Me.CmdDel2.Text = "Supprimer dans 2"
        Me.CmdDel2.UseVisualStyleBackColor = True
        '
        'CmdCopy2
        '
        Me.CmdCopy2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdCopy2.Enabled = False
        Me.CmdCopy2.Location = New System.Drawing.Point(227, 105)
        Me.CmdCopy2.Name = "CmdCopy2"
        Me.CmdCopy2.Size = New System.Drawing.Size(219, 24)
        Me.CmdCopy2.TabIndex = 5
        Me.CmdCopy2.Text = "Copier vers 2"
        Me.CmdCopy2.UseVisualStyleBackColor = True
        '
        'CmdOpen1
        '
        Me.CmdOpen1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdOpen1.Enabled = False
        Me.CmdOpen1.Location = New System.Drawing.Point(3, 75)
        Me.CmdOpen1.Name = "CmdOpen1"
        Me.CmdOpen1.Size = New System.Drawing.Size(218, 24)
        Me.CmdOpen1.TabIndex = 8
        Me.CmdOpen1.Text = "Ouvrir 1"
        Me.CmdOpen1.UseVisualStyleBackColor = True
        '
        'CmdOpen2
        '
        Me.CmdOpen2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdOpen2.Enabled = False
        Me.CmdOpen2.Location = New System.Drawing.Point(227, 75)
        Me.CmdOpen2.Name = "CmdOpen2"
        Me.CmdOpen2.Size = New System.Drawing.Size(219, 24)
        Me.CmdOpen2.TabIndex = 9
        Me.CmdOpen2.Text = "Ouvrir 2"
        Me.CmdOpen2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Panel2.Controls.Add(TableLayoutPanel4)
        Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Panel2.Location = New System.Drawing.Point(3, 16)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(449, 120)
        Panel2.TabIndex = 5
        '
        'TableLayoutPanel4
        '
        TableLayoutPanel4.ColumnCount = 3
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 116.0!))
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel4.Controls.Add(Panel3, 0, 0)
        TableLayoutPanel4.Controls.Add(Panel4, 1, 0)
        TableLayoutPanel4.Controls.Add(Panel5, 2, 0)
        TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel4.Name = "TableLayoutPanel4"
        TableLayoutPanel4.RowCount = 1
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel4.Size = New System.Drawing.Size(449, 120)
        TableLayoutPanel4.TabIndex = 0
        '
        'Panel3
        '
        Panel3.Controls.Add(Label5)
        Panel3.Controls.Add(Label4)
        Panel3.Controls.Add(Label3)
        Panel3.Controls.Add(Label2)
        Panel3.Controls.Add(Label1)
        Panel3.Controls.Add(Label6)
        Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Panel3.Location = New System.Drawing.Point(3, 3)
        Panel3.Name = "Panel3"
        Panel3.Size = New System.Drawing.Size(110, 114)
        Panel3.TabIndex = 0
        '
        'Label5
        '
        Label5.Dock = System.Windows.Forms.DockStyle.Top
        Label5.Location = New System.Drawing.Point(0, 93)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(110, 20)
        Label5.TabIndex = 4
        Label5.Text = "Hash MD5 :"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Label4.Dock = System.Windows.Forms.DockStyle.Top
        Label4.Location = New System.Drawing.Point(0, 73)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(110, 20)
        Label4.TabIndex = 3
        Label4.Text = "Taille :"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Label3.Dock = System.Windows.Forms.DockStyle.Top
        Label3.Location = New System.Drawing.Point(0, 53)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(110, 20)
        Label3.TabIndex = 2
        Label3.Text = "Attributs :"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Label2.Dock = System.Windows.Forms.DockStyle.Top
        Label2.Location = New System.Drawing.Point(0, 33)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(110, 20)
        Label2.TabIndex = 1
        Label2.Text = "Date de modification :"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Label1.Dock = System.Windows.Forms.DockStyle.Top
        Label1.Location = New System.Drawing.Point(0, 13)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(110, 20)
        Label1.TabIndex = 0
        Label1.Text = "Date de création :"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Label6.Dock = System.Windows.Forms.DockStyle.Top
        Label6.Location = New System.Drawing.Point(0, 0)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(110, 13)
        Label6.TabIndex = 5
        Label6.Text = "Dans le groupe :"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Panel4.Controls.Add(Me.Txt1MD5)
        Panel4.Controls.Add(Me.Txt1Size)
        Panel4.Controls.Add(Me.Txt1Attr)
        Panel4.Controls.Add(Me.Txt1Modif)
        Panel4.Controls.Add(Me.Txt1Create)
        Panel4.Controls.Add(Label7)
        Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Panel4.Location = New System.Drawing.Point(119, 3)
        Panel4.Name = "Panel4"
        Panel4.Size = New System.Drawing.Size(160, 114)
        Panel4.TabIndex = 1
        '
        'Txt1MD5
        '
        Me.Txt1MD5.BackColor = System.Drawing.SystemColors.Window
        Me.Txt1MD5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txt1MD5.Location = New System.Drawing.Point(0, 93)
        Me.Txt1MD5.Name = "Txt1MD5"
        Me.Txt1MD5.ReadOnly = True
        Me.Txt1MD5.Size = New System.Drawing.Size(160, 20)
        Me.Txt1MD5.TabIndex = 4
        '
        'Txt1Size
        '
        Me.Txt1Size.BackColor = System.Drawing.SystemColors.Window
        Me.Txt1Size.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txt1Size.Location = New System.Drawing.Point(0, 73)
        Me.Txt1Size.Name = "Txt1Size"
        Me.Txt1Size.ReadOnly = True
        Me.Txt1Size.Size = New System.Drawing.Size(160, 20)
        Me.Txt1Size.TabIndex = 3
        '
        'Txt1Attr
        '
        Me.Txt1Attr.BackColor = System.Drawing.SystemColors.Window
        Me.Txt1Attr.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txt1Attr.Location = New System.Drawing.Point(0, 53)
        Me.Txt1Attr.Name = "Txt1Attr"
        Me.Txt1Attr.ReadOnly = True
        Me.Txt1Attr.Size = New System.Drawing.Size(160, 20)
        Me.Txt1Attr.TabIndex = 2
        '
        'Txt1Modif
        '
        Me.Txt1Modif.BackColor = System.Drawing.SystemColors.Window
        Me.Txt1Modif.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txt1Modif.Location = New System.Drawing.Point(0, 33)
        Me.Txt1Modif.Name = "Txt1Modif"
        Me.Txt1Modif.ReadOnly = True
        Me.Txt1Modif.Size = New System.Drawing.Size(160, 20)
        Me.Txt1Modif.TabIndex = 1
        '
        'Txt1Create
        '
        Me.Txt1Create.BackColor = System.Drawing.SystemColors.Window
        Me.Txt1Create.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txt1Create.Location = New System.Drawing.Point(0, 13)
        Me.Txt1Create.Name = "Txt1Create"
        Me.Txt1Create.ReadOnly = True
        Me.Txt1Create.Size = New System.Drawing.Size(160, 20)
        Me.Txt1Create.TabIndex = 0
        '
        'Label7
        '
        Label7.Dock = System.Windows.Forms.DockStyle.Top
        Label7.Location = New System.Drawing.Point(0, 0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(160, 13)
        Label7.TabIndex = 5
        Label7.Text = "Groupe1"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Panel5.Controls.Add(Me.Txt2MD5)
        Panel5.Controls.Add(Me.Txt2Size)
        Panel5.Controls.Add(Me.Txt2Attr)
        Panel5.Controls.Add(Me.Txt2Modif)
        Panel5.Controls.Add(Me.Txt2Create)
        Panel5.Controls.Add(Label8)
        Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Panel5.Location = New System.Drawing.Point(285, 3)
        Panel5.Name = "Panel5"
        Panel5.Size = New System.Drawing.Size(161, 114)
        Panel5.TabIndex = 2
        '
        'Txt2MD5
        '
        Me.Txt2MD5.BackColor = System.Drawing.SystemColors.Window
        Me.Txt2MD5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txt2MD5.Location = New System.Drawing.Point(0, 93)
        Me.Txt2MD5.Name = "Txt2MD5"
        Me.Txt2MD5.ReadOnly = True
        Me.Txt2MD5.Size = New System.Drawing.Size(161, 20)
        Me.Txt2MD5.TabIndex = 9
        '
        'Txt2Size
        '
        Me.Txt2Size.BackColor = System.Drawing.SystemColors.Window
        Me.Txt2Size.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txt2Size.Location = New System.Drawing.Point(0, 73)
        Me.Txt2Size.Name = "Txt2Size"
        Me.Txt2Size.ReadOnly = True
        Me.Txt2Size.Size = New System.Drawing.Size(161, 20)
        Me.Txt2Size.TabIndex = 8
        '
        'Txt2Attr
        '
        Me.Txt2Attr.BackColor = System.Drawing.SystemColors.Window
        Me.Txt2Attr.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txt2Attr.Location = New System.Drawing.Point(0, 53)
        Me.Txt2Attr.Name = "Txt2Attr"
        Me.Txt2Attr.ReadOnly = True
        Me.Txt2Attr.Size = New System.Drawing.Size(161, 20)
        Me.Txt2Attr.TabIndex = 7
        '
        'Txt2Modif
        '
        Me.Txt2Modif.BackColor = System.Drawing.SystemColors.Window
        Me.Txt2Modif.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txt2Modif.Location = New System.Drawing.Point(0, 33)
        Me.Txt2Modif.Name = "Txt2Modif"
        Me.Txt2Modif.ReadOnly = True
        Me.Txt2Modif.Size = New System.Drawing.Size(161, 20)
        Me.Txt2Modif.TabIndex = 6
        '
        'Txt2Create
        '
        Me.Txt2Create.BackColor = System.Drawing.SystemColors.Window
        Me.Txt2Create.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txt2Create.Location = New System.Drawing.Point(0, 13)
        Me.Txt2Create.Name = "Txt2Create"
        Me.Txt2Create.ReadOnly = True
        Me.Txt2Create.Size = New System.Drawing.Size(161, 20)
        Me.Txt2Create.TabIndex = 5
        '
        'Label8
        '
        Label8.Dock = System.Windows.Forms.DockStyle.Top
        Label8.Location = New System.Drawing.Point(0, 0)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(161, 13)
        Label8.TabIndex = 10
        Label8.Text = "Groupe2"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Panel1.Controls.Add(GroupBox3)
        Panel1.Controls.Add(GroupBox7)
        Panel1.Controls.Add(Me.GPProgress)
        Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Panel1.Location = New System.Drawing.Point(0, 0)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(339, 557)
        Panel1.TabIndex = 5
        '
        'GroupBox7
        '
        GroupBox7.Controls.Add(TableLayoutPanel3)
        GroupBox7.Controls.Add(Me.ChkSimplCtrl)
        GroupBox7.Dock = System.Windows.Forms.DockStyle.Bottom
        GroupBox7.Location = New System.Drawing.Point(0, 372)
        GroupBox7.Name = "GroupBox7"
        GroupBox7.Size = New System.Drawing.Size(339, 70)
        GroupBox7.TabIndex = 5
        GroupBox7.TabStop = False
        GroupBox7.Text = "Actions"
        '
        'TableLayoutPanel3
        '
        TableLayoutPanel3.ColumnCount = 2
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel3.Controls.Add(Me.CmdWork, 0, 0)
        TableLayoutPanel3.Controls.Add(Me.CmdAbout, 1, 0)
        TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel3.Location = New System.Drawing.Point(3, 33)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        TableLayoutPanel3.RowCount = 1
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel3.Size = New System.Drawing.Size(333, 34)
        TableLayoutPanel3.TabIndex = 0
        '
        'CmdWork
        '
        Me.CmdWork.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdWork.Enabled = False
        Me.CmdWork.Location = New System.Drawing.Point(3, 3)
        Me.CmdWork.Name = "CmdWork"
        Me.CmdWork.Size = New System.Drawing.Size(160, 28)
        Me.CmdWork.TabIndex = 0
        Me.CmdWork.Text = "&Analyser"
        Me.CmdWork.UseVisualStyleBackColor = True
        '
        'CmdAbout
        '
        Me.CmdAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdAbout.Location = New System.Drawing.Point(169, 3)
        Me.CmdAbout.Name = "CmdAbout"
        Me.CmdAbout.Size = New System.Drawing.Size(161, 28)
        Me.CmdAbout.TabIndex = 1
        Me.CmdAbout.Text = "&A propos"
        Me.CmdAbout.UseVisualStyleBackColor = True
        '
        'GPProgress
        '
        Me.GPProgress.AutoSize = True
        Me.GPProgress.Controls.Add(Me.PBFiles)
        Me.GPProgress.Controls.Add(Me.LblDir)
        Me.GPProgress.Controls.Add(Me.PBDir)
        Me.GPProgress.Controls.Add(Me.LblProgress)
        Me.GPProgress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GPProgress.Location = New System.Drawing.Point(0, 442)
        Me.GPProgress.Name = "GPProgress"
        Me.GPProgress.Size = New System.Drawing.Size(339, 115)
        Me.GPProgress.TabIndex = 4
        Me.GPProgress.TabStop = False
        Me.GPProgress.Text = "Progression"
        Me.GPProgress.Visible = False
        '
        'PBFiles
        '
        Me.PBFiles.Dock = System.Windows.Forms.DockStyle.Top
        Me.PBFiles.Location = New System.Drawing.Point(3, 92)
        Me.PBFiles.Name = "PBFiles"
        Me.PBFiles.Size = New System.Drawing.Size(333, 20)
        Me.PBFiles.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBFiles.TabIndex = 2
        '
        'LblDir
        '
        Me.LblDir.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblDir.Location = New System.Drawing.Point(3, 64)
        Me.LblDir.Name = "LblDir"
        Me.LblDir.Size = New System.Drawing.Size(333, 28)
        Me.LblDir.TabIndex = 3
        Me.LblDir.Text = "Rien actuellement"
        Me.LblDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PBDir
        '
        Me.PBDir.Dock = System.Windows.Forms.DockStyle.Top
        Me.PBDir.Location = New System.Drawing.Point(3, 44)
        Me.PBDir.Name = "PBDir"
        Me.PBDir.Size = New System.Drawing.Size(333, 20)
        Me.PBDir.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBDir.TabIndex = 1
        '
        'LblProgress
        '
        Me.LblProgress.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblProgress.Location = New System.Drawing.Point(3, 16)
        Me.LblProgress.Name = "LblProgress"
        Me.LblProgress.Size = New System.Drawing.Size(333, 28)
        Me.LblProgress.TabIndex = 0
        Me.LblProgress.Text = "Rien actuellement"
        Me.LblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TRefresh
        '
        Me.TRefresh.Enabled = True
        Me.TRefresh.Interval = 250
        '
        'ChkSimplCtrl
        '
        Me.ChkSimplCtrl.AutoSize = True
        Me.ChkSimplCtrl.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChkSimplCtrl.Location = New System.Drawing.Point(3, 16)
        Me.ChkSimplCtrl.Name = "ChkSimplCtrl"
        Me.ChkSimplCtrl.Size = New System.Drawing.Size(333, 17)
        Me.ChkSimplCtrl.TabIndex = 1
        Me.ChkSimplCtrl.Text = "Controle simplifié"
        Me.ChkSimplCtrl.UseVisualStyleBackColor = True
        '
        'FrmPrinc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 557)
        Me.Controls.Add(GroupBox4)
        Me.Controls.Add(Panel1)
        Me.MinimumSize = New System.Drawing.Size(638, 521)
        Me.Name = "FrmPrinc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Différences entre dossiers"
        GroupBox1.ResumeLayout(False)
        GroupBox2.ResumeLayout(False)
        GroupBox3.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        GroupBox4.ResumeLayout(False)
        GroupBox5.ResumeLayout(False)
        TableLayoutPanel2.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        TableLayoutPanel4.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        Panel4.ResumeLayout(False)
        Panel4.PerformLayout()
        Panel5.ResumeLayout(False)
        Panel5.PerformLayout()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        GroupBox7.ResumeLayout(False)
        GroupBox7.PerformLayout()
        TableLayoutPanel3.ResumeLayout(False)
        Me.GPProgress.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ChkDiff As System.Windows.Forms.CheckBox
    Friend WithEvents ChkRep2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkRep1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkErrFileOpen As System.Windows.Forms.CheckBox
    Friend WithEvents CmdCopy1 As System.Windows.Forms.Button
    Friend WithEvents CmdCopy2 As System.Windows.Forms.Button
    Friend WithEvents CmdDel1 As System.Windows.Forms.Button
    Friend WithEvents CmdDel2 As System.Windows.Forms.Button
    Friend WithEvents Browse1 As DiffRep.CtlBrowse
    Friend WithEvents Browse2 As DiffRep.CtlBrowse
    Friend WithEvents PBFiles As System.Windows.Forms.ProgressBar
    Friend WithEvents PBDir As System.Windows.Forms.ProgressBar
    Friend WithEvents LblProgress As System.Windows.Forms.Label
    Friend WithEvents CmdWork As System.Windows.Forms.Button
    Friend WithEvents CmdAbout As System.Windows.Forms.Button
    Friend WithEvents GPProgress As System.Windows.Forms.GroupBox
    Friend WithEvents ImgLst As System.Windows.Forms.ImageList
    Friend WithEvents LblDir As System.Windows.Forms.Label
    Friend WithEvents TRefresh As System.Windows.Forms.Timer
    Friend WithEvents LVResult As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Txt1MD5 As System.Windows.Forms.TextBox
    Friend WithEvents Txt1Size As System.Windows.Forms.TextBox
    Friend WithEvents Txt1Attr As System.Windows.Forms.TextBox
    Friend WithEvents Txt1Modif As System.Windows.Forms.TextBox
    Friend WithEvents Txt1Create As System.Windows.Forms.TextBox
    Friend WithEvents Txt2MD5 As System.Windows.Forms.TextBox
    Friend WithEvents Txt2Size As System.Windows.Forms.TextBox
    Friend WithEvents Txt2Attr As System.Windows.Forms.TextBox
    Friend WithEvents Txt2Modif As System.Windows.Forms.TextBox
    Friend WithEvents Txt2Create As System.Windows.Forms.TextBox
    Friend WithEvents CmdOpen1 As System.Windows.Forms.Button
    Friend WithEvents CmdOpen2 As System.Windows.Forms.Button
    Friend WithEvents ChkSimplCtrl As System.Windows.Forms.CheckBox
End Class
