Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Code généré par le Concepteur Windows Form "

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        ReDim sybdo(9005)
        ReDim lpado(500, 2)
        ReDim Wh(300, 3)
        ReDim tab(1000, 5)
        ReDim TabParametres(300, 5)
        ReDim TabProfils(100, 6)
        ReDim tabcalculs(300, 9)
        ReDim tabwhere(300, 5)
    End Sub

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requis par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox76 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox79 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox78 As System.Windows.Forms.TextBox
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox45 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox48 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox47 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.RichTextBox1 = New verifobjet.EditeurTexte
        Me.Button37 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Textbox7 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.TextBox33 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.TextBox28 = New System.Windows.Forms.TextBox
        Me.TextBox27 = New System.Windows.Forms.TextBox
        Me.TextBox26 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ListBox4 = New System.Windows.Forms.ListBox
        Me.TextBox24 = New System.Windows.Forms.TextBox
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox25 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox29 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox30 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox31 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox32 = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New verifobjet.EditeurNombre
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.TextBox54 = New System.Windows.Forms.TextBox
        Me.TextBox55 = New System.Windows.Forms.TextBox
        Me.TextBox53 = New System.Windows.Forms.TextBox
        Me.TextBox52 = New System.Windows.Forms.TextBox
        Me.TextBox51 = New System.Windows.Forms.TextBox
        Me.Button30 = New System.Windows.Forms.Button
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.TextBox57 = New System.Windows.Forms.TextBox
        Me.TextBox56 = New System.Windows.Forms.TextBox
        Me.TextBox59 = New System.Windows.Forms.TextBox
        Me.TextBox58 = New System.Windows.Forms.TextBox
        Me.TextBox60 = New System.Windows.Forms.TextBox
        Me.Button31 = New System.Windows.Forms.Button
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.TextBox62 = New System.Windows.Forms.TextBox
        Me.TextBox61 = New System.Windows.Forms.TextBox
        Me.TextBox64 = New System.Windows.Forms.TextBox
        Me.TextBox63 = New System.Windows.Forms.TextBox
        Me.TextBox65 = New System.Windows.Forms.TextBox
        Me.Button32 = New System.Windows.Forms.Button
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.TextBox67 = New System.Windows.Forms.TextBox
        Me.TextBox66 = New System.Windows.Forms.TextBox
        Me.TextBox69 = New System.Windows.Forms.TextBox
        Me.TextBox68 = New System.Windows.Forms.TextBox
        Me.Button33 = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.NumericUpDown9 = New verifobjet.EditeurNombre
        Me.Button35 = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.NumericUpDown10 = New verifobjet.EditeurNombre
        Me.TextBox76 = New System.Windows.Forms.TextBox
        Me.TextBox79 = New System.Windows.Forms.TextBox
        Me.TextBox78 = New System.Windows.Forms.TextBox
        Me.Button38 = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.NumericUpDown3 = New verifobjet.EditeurNombre
        Me.TextBox42 = New System.Windows.Forms.TextBox
        Me.TextBox43 = New System.Windows.Forms.TextBox
        Me.TextBox44 = New System.Windows.Forms.TextBox
        Me.TextBox45 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.NumericUpDown4 = New verifobjet.EditeurNombre
        Me.TextBox48 = New System.Windows.Forms.TextBox
        Me.TextBox47 = New System.Windows.Forms.TextBox
        Me.TextBox46 = New System.Windows.Forms.TextBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.NumericUpDown5 = New verifobjet.EditeurNombre
        Me.Label26 = New System.Windows.Forms.Label
        Me.NumericUpDown6 = New verifobjet.EditeurNombre
        Me.Label27 = New System.Windows.Forms.Label
        Me.NumericUpDown7 = New verifobjet.EditeurNombre
        Me.Label28 = New System.Windows.Forms.Label
        Me.NumericUpDown8 = New verifobjet.EditeurNombre
        Me.Label29 = New System.Windows.Forms.Label
        Me.TextBox50 = New System.Windows.Forms.TextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBox34 = New System.Windows.Forms.TextBox
        Me.NumericUpDown2 = New verifobjet.EditeurNombre
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.TextBox71 = New System.Windows.Forms.TextBox
        Me.TextBox74 = New System.Windows.Forms.TextBox
        Me.TextBox73 = New System.Windows.Forms.TextBox
        Me.Button34 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Button40 = New System.Windows.Forms.Button
        Me.Button41 = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button27 = New System.Windows.Forms.Button
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Button39 = New System.Windows.Forms.Button
        Me.Button42 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.RichTextBox2)
        Me.Panel2.Controls.Add(Me.GroupBox10)
        Me.Panel2.Controls.Add(Me.GroupBox11)
        Me.Panel2.Controls.Add(Me.GroupBox12)
        Me.Panel2.Controls.Add(Me.GroupBox13)
        Me.Panel2.Controls.Add(Me.Button10)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1000, 692)
        Me.Panel2.TabIndex = 0
        Me.Panel2.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.TextBox34)
        Me.Panel4.Controls.Add(Me.NumericUpDown2)
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.TextBox71)
        Me.Panel4.Controls.Add(Me.TextBox74)
        Me.Panel4.Controls.Add(Me.TextBox73)
        Me.Panel4.Controls.Add(Me.Button34)
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(644, 378)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(348, 180)
        Me.Panel4.TabIndex = 1
        Me.Panel4.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Description de l'objet"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Font = New System.Drawing.Font("Lucida Console", 9!, System.Drawing.FontStyle.Bold)
        Me.RichTextBox1.WordWrap = False
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 22)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(260, 600)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.Text = ""
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(8, 628)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(126, 24)
        Me.Button37.TabIndex = 4
        Me.Button37.Text = "Début du texte"
        '
        'Button36
        '
        Me.Button36.Location = New System.Drawing.Point(142, 628)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(126, 24)
        Me.Button36.TabIndex = 5
        Me.Button36.Text = "Fin du texte"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 656)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 28)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Vérifier"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(142, 656)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(126, 28)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Vue 3D"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(276, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(360, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Groupes lus"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(276, 22)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(360, 200)
        Me.ListView1.TabIndex = 9
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListBox3)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Textbox7)
        Me.GroupBox1.Location = New System.Drawing.Point(276, 228)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(176, 170)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.Text = "Paramètres (pa)"
        '
        'ListBox3
        '
        Me.ListBox3.Location = New System.Drawing.Point(8, 18)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(70, 147)
        Me.ListBox3.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Location = New System.Drawing.Point(84, 18)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(84, 20)
        Me.TextBox1.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Location = New System.Drawing.Point(84, 42)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(84, 20)
        Me.TextBox2.TabIndex = 2
        '
        'TextBox3
        '
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Location = New System.Drawing.Point(84, 66)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(84, 20)
        Me.TextBox3.TabIndex = 3
        '
        'TextBox4
        '
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Location = New System.Drawing.Point(84, 90)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(84, 20)
        Me.TextBox4.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(84, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Nombre"
        '
        'Textbox7
        '
        Me.Textbox7.ReadOnly = True
        Me.Textbox7.Location = New System.Drawing.Point(132, 142)
        Me.Textbox7.Name = "Textbox7"
        Me.Textbox7.Size = New System.Drawing.Size(36, 20)
        Me.Textbox7.TabIndex = 6
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ListBox1)
        Me.GroupBox2.Controls.Add(Me.TextBox12)
        Me.GroupBox2.Controls.Add(Me.TextBox13)
        Me.GroupBox2.Controls.Add(Me.TextBox14)
        Me.GroupBox2.Controls.Add(Me.TextBox15)
        Me.GroupBox2.Controls.Add(Me.TextBox33)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TextBox8)
        Me.GroupBox2.Location = New System.Drawing.Point(460, 228)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(176, 170)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.Text = "Profils (pr)"
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(8, 18)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(50, 147)
        Me.ListBox1.TabIndex = 0
        '
        'TextBox12
        '
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Location = New System.Drawing.Point(64, 18)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(104, 20)
        Me.TextBox12.TabIndex = 1
        '
        'TextBox13
        '
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Location = New System.Drawing.Point(64, 42)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(104, 20)
        Me.TextBox13.TabIndex = 2
        '
        'TextBox14
        '
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Location = New System.Drawing.Point(64, 66)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(104, 20)
        Me.TextBox14.TabIndex = 3
        '
        'TextBox15
        '
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Location = New System.Drawing.Point(64, 90)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(104, 20)
        Me.TextBox15.TabIndex = 4
        '
        'TextBox33
        '
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.Location = New System.Drawing.Point(64, 114)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(104, 20)
        Me.TextBox33.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(64, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Nombre"
        '
        'TextBox8
        '
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Location = New System.Drawing.Point(132, 142)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(36, 20)
        Me.TextBox8.TabIndex = 7
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ListBox2)
        Me.GroupBox3.Controls.Add(Me.TextBox19)
        Me.GroupBox3.Controls.Add(Me.TextBox18)
        Me.GroupBox3.Controls.Add(Me.TextBox17)
        Me.GroupBox3.Controls.Add(Me.TextBox16)
        Me.GroupBox3.Controls.Add(Me.TextBox28)
        Me.GroupBox3.Controls.Add(Me.TextBox27)
        Me.GroupBox3.Controls.Add(Me.TextBox26)
        Me.GroupBox3.Controls.Add(Me.TextBox5)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.TextBox20)
        Me.GroupBox3.Location = New System.Drawing.Point(276, 402)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(360, 146)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.Text = "Calculs (ca)"
        '
        'ListBox2
        '
        Me.ListBox2.Location = New System.Drawing.Point(8, 18)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(70, 121)
        Me.ListBox2.TabIndex = 0
        '
        'TextBox19
        '
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Location = New System.Drawing.Point(84, 18)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(130, 20)
        Me.TextBox19.TabIndex = 1
        '
        'TextBox18
        '
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Location = New System.Drawing.Point(84, 42)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(130, 20)
        Me.TextBox18.TabIndex = 2
        '
        'TextBox17
        '
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Location = New System.Drawing.Point(84, 66)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(130, 20)
        Me.TextBox17.TabIndex = 3
        '
        'TextBox16
        '
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Location = New System.Drawing.Point(84, 90)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(130, 20)
        Me.TextBox16.TabIndex = 4
        '
        'TextBox28
        '
        Me.TextBox28.ReadOnly = True
        Me.TextBox28.Location = New System.Drawing.Point(222, 18)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(130, 20)
        Me.TextBox28.TabIndex = 5
        '
        'TextBox27
        '
        Me.TextBox27.ReadOnly = True
        Me.TextBox27.Location = New System.Drawing.Point(222, 42)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(130, 20)
        Me.TextBox27.TabIndex = 6
        '
        'TextBox26
        '
        Me.TextBox26.ReadOnly = True
        Me.TextBox26.Location = New System.Drawing.Point(222, 66)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(130, 20)
        Me.TextBox26.TabIndex = 7
        '
        'TextBox5
        '
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Location = New System.Drawing.Point(222, 90)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(130, 20)
        Me.TextBox5.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(84, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Nombre"
        '
        'TextBox20
        '
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Location = New System.Drawing.Point(132, 116)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(36, 20)
        Me.TextBox20.TabIndex = 10
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ListBox4)
        Me.GroupBox4.Controls.Add(Me.TextBox24)
        Me.GroupBox4.Controls.Add(Me.TextBox23)
        Me.GroupBox4.Controls.Add(Me.TextBox22)
        Me.GroupBox4.Controls.Add(Me.TextBox21)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.TextBox25)
        Me.GroupBox4.Location = New System.Drawing.Point(276, 552)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(176, 132)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.Text = "Points (wh)"
        '
        'ListBox4
        '
        Me.ListBox4.Location = New System.Drawing.Point(8, 18)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(50, 108)
        Me.ListBox4.TabIndex = 0
        '
        'TextBox24
        '
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Location = New System.Drawing.Point(64, 18)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(104, 20)
        Me.TextBox24.TabIndex = 1
        '
        'TextBox23
        '
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Location = New System.Drawing.Point(64, 40)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(104, 20)
        Me.TextBox23.TabIndex = 2
        '
        'TextBox22
        '
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Location = New System.Drawing.Point(64, 62)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(104, 20)
        Me.TextBox22.TabIndex = 3
        '
        'TextBox21
        '
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Location = New System.Drawing.Point(64, 84)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(104, 20)
        Me.TextBox21.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(64, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Nombre"
        '
        'TextBox25
        '
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Location = New System.Drawing.Point(132, 106)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(36, 20)
        Me.TextBox25.TabIndex = 6
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.TextBox6)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.TextBox9)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.TextBox10)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.TextBox11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.TextBox29)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.TextBox30)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.TextBox31)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.TextBox32)
        Me.GroupBox5.Location = New System.Drawing.Point(460, 552)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(176, 132)
        Me.GroupBox5.TabIndex = 14
        Me.GroupBox5.Text = "Compteurs"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "tr"
        '
        'TextBox6
        '
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Location = New System.Drawing.Point(52, 18)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(32, 20)
        Me.TextBox6.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "pl"
        '
        'TextBox9
        '
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Location = New System.Drawing.Point(52, 46)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(32, 20)
        Me.TextBox9.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 16)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "eq"
        '
        'TextBox10
        '
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Location = New System.Drawing.Point(52, 74)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(32, 20)
        Me.TextBox10.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 16)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "ba"
        '
        'TextBox11
        '
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Location = New System.Drawing.Point(52, 102)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(32, 20)
        Me.TextBox11.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(92, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 16)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "pg = 1"
        '
        'TextBox29
        '
        Me.TextBox29.ReadOnly = True
        Me.TextBox29.Location = New System.Drawing.Point(136, 18)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(32, 20)
        Me.TextBox29.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(92, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 16)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "if"
        '
        'TextBox30
        '
        Me.TextBox30.ReadOnly = True
        Me.TextBox30.Location = New System.Drawing.Point(136, 46)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(32, 20)
        Me.TextBox30.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(92, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 16)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "re"
        '
        'TextBox31
        '
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.Location = New System.Drawing.Point(136, 74)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(32, 20)
        Me.TextBox31.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(92, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 16)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "th"
        '
        'TextBox32
        '
        Me.TextBox32.ReadOnly = True
        Me.TextBox32.Location = New System.Drawing.Point(136, 102)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(32, 20)
        Me.TextBox32.TabIndex = 15
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Controls.Add(Me.Button5)
        Me.GroupBox6.Controls.Add(Me.Button7)
        Me.GroupBox6.Location = New System.Drawing.Point(644, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(348, 48)
        Me.GroupBox6.TabIndex = 15
        Me.GroupBox6.Text = "Point (wh) et commentaire"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "N°"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown1.Location = New System.Drawing.Point(34, 18)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDown1.TabIndex = 1
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(96, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 24)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "wh"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(174, 16)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 24)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "! Commentaire"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(258, 16)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(82, 24)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "! Sans retour"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.TextBox54)
        Me.GroupBox14.Controls.Add(Me.TextBox55)
        Me.GroupBox14.Controls.Add(Me.TextBox53)
        Me.GroupBox14.Controls.Add(Me.TextBox52)
        Me.GroupBox14.Controls.Add(Me.TextBox51)
        Me.GroupBox14.Controls.Add(Me.Button30)
        Me.GroupBox14.Location = New System.Drawing.Point(644, 56)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(348, 70)
        Me.GroupBox14.TabIndex = 16
        Me.GroupBox14.Text = "Calcul (ca)"
        '
        'TextBox54
        '
        Me.TextBox54.ReadOnly = True
        Me.TextBox54.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox54.Location = New System.Drawing.Point(8, 16)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(332, 16)
        Me.TextBox54.TabIndex = 0
        Me.TextBox54.Text = "nom  |  opérande 1  |  opérateur  |  opérande 2"
        '
        'TextBox55
        '
        Me.TextBox55.Location = New System.Drawing.Point(8, 36)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(64, 20)
        Me.TextBox55.TabIndex = 1
        '
        'TextBox53
        '
        Me.TextBox53.Location = New System.Drawing.Point(76, 36)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(64, 20)
        Me.TextBox53.TabIndex = 2
        '
        'TextBox52
        '
        Me.TextBox52.Location = New System.Drawing.Point(144, 36)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(64, 20)
        Me.TextBox52.TabIndex = 3
        '
        'TextBox51
        '
        Me.TextBox51.Location = New System.Drawing.Point(212, 36)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.Size = New System.Drawing.Size(64, 20)
        Me.TextBox51.TabIndex = 4
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(280, 34)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(60, 24)
        Me.Button30.TabIndex = 5
        Me.Button30.Text = "ca"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.TextBox57)
        Me.GroupBox15.Controls.Add(Me.TextBox56)
        Me.GroupBox15.Controls.Add(Me.TextBox59)
        Me.GroupBox15.Controls.Add(Me.TextBox58)
        Me.GroupBox15.Controls.Add(Me.TextBox60)
        Me.GroupBox15.Controls.Add(Me.Button31)
        Me.GroupBox15.Location = New System.Drawing.Point(644, 130)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(348, 70)
        Me.GroupBox15.TabIndex = 17
        Me.GroupBox15.Text = "Déplacement (mo)"
        '
        'TextBox57
        '
        Me.TextBox57.ReadOnly = True
        Me.TextBox57.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox57.Location = New System.Drawing.Point(8, 16)
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.Size = New System.Drawing.Size(332, 16)
        Me.TextBox57.TabIndex = 0
        Me.TextBox57.Text = "x ou whN  |  y  |  z"
        '
        'TextBox56
        '
        Me.TextBox56.Location = New System.Drawing.Point(8, 36)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.Size = New System.Drawing.Size(64, 20)
        Me.TextBox56.TabIndex = 1
        '
        'TextBox59
        '
        Me.TextBox59.Location = New System.Drawing.Point(76, 36)
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.Size = New System.Drawing.Size(64, 20)
        Me.TextBox59.TabIndex = 2
        '
        'TextBox58
        '
        Me.TextBox58.Location = New System.Drawing.Point(144, 36)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(64, 20)
        Me.TextBox58.TabIndex = 3
        '
        'TextBox60
        '
        Me.TextBox60.ReadOnly = True
        Me.TextBox60.Location = New System.Drawing.Point(212, 36)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(64, 20)
        Me.TextBox60.TabIndex = 4
        Me.TextBox60.Text = "0"
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(280, 34)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(60, 24)
        Me.Button31.TabIndex = 5
        Me.Button31.Text = "mo"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.TextBox62)
        Me.GroupBox16.Controls.Add(Me.TextBox61)
        Me.GroupBox16.Controls.Add(Me.TextBox64)
        Me.GroupBox16.Controls.Add(Me.TextBox63)
        Me.GroupBox16.Controls.Add(Me.TextBox65)
        Me.GroupBox16.Controls.Add(Me.Button32)
        Me.GroupBox16.Location = New System.Drawing.Point(644, 204)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(348, 70)
        Me.GroupBox16.TabIndex = 18
        Me.GroupBox16.Text = "Droite (dr)"
        '
        'TextBox62
        '
        Me.TextBox62.ReadOnly = True
        Me.TextBox62.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox62.Location = New System.Drawing.Point(8, 16)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(332, 16)
        Me.TextBox62.TabIndex = 0
        Me.TextBox62.Text = "x ou whN  |  y  |  z"
        '
        'TextBox61
        '
        Me.TextBox61.Location = New System.Drawing.Point(8, 36)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(64, 20)
        Me.TextBox61.TabIndex = 1
        '
        'TextBox64
        '
        Me.TextBox64.Location = New System.Drawing.Point(76, 36)
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(64, 20)
        Me.TextBox64.TabIndex = 2
        '
        'TextBox63
        '
        Me.TextBox63.Location = New System.Drawing.Point(144, 36)
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(64, 20)
        Me.TextBox63.TabIndex = 3
        '
        'TextBox65
        '
        Me.TextBox65.ReadOnly = True
        Me.TextBox65.Location = New System.Drawing.Point(212, 36)
        Me.TextBox65.Name = "TextBox65"
        Me.TextBox65.Size = New System.Drawing.Size(64, 20)
        Me.TextBox65.TabIndex = 4
        Me.TextBox65.Text = "0"
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(280, 34)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(60, 24)
        Me.Button32.TabIndex = 5
        Me.Button32.Text = "dr"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.TextBox67)
        Me.GroupBox17.Controls.Add(Me.TextBox66)
        Me.GroupBox17.Controls.Add(Me.TextBox69)
        Me.GroupBox17.Controls.Add(Me.TextBox68)
        Me.GroupBox17.Controls.Add(Me.Button33)
        Me.GroupBox17.Controls.Add(Me.Label17)
        Me.GroupBox17.Controls.Add(Me.NumericUpDown9)
        Me.GroupBox17.Controls.Add(Me.Button35)
        Me.GroupBox17.Location = New System.Drawing.Point(644, 278)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(348, 96)
        Me.GroupBox17.TabIndex = 19
        Me.GroupBox17.Text = "Incrément (id)"
        '
        'TextBox67
        '
        Me.TextBox67.ReadOnly = True
        Me.TextBox67.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox67.Location = New System.Drawing.Point(8, 16)
        Me.TextBox67.Name = "TextBox67"
        Me.TextBox67.Size = New System.Drawing.Size(332, 16)
        Me.TextBox67.TabIndex = 0
        Me.TextBox67.Text = "dx  |  dy  |  dz"
        '
        'TextBox66
        '
        Me.TextBox66.Location = New System.Drawing.Point(8, 36)
        Me.TextBox66.Name = "TextBox66"
        Me.TextBox66.Size = New System.Drawing.Size(64, 20)
        Me.TextBox66.TabIndex = 1
        '
        'TextBox69
        '
        Me.TextBox69.Location = New System.Drawing.Point(76, 36)
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.Size = New System.Drawing.Size(64, 20)
        Me.TextBox69.TabIndex = 2
        '
        'TextBox68
        '
        Me.TextBox68.Location = New System.Drawing.Point(144, 36)
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.Size = New System.Drawing.Size(64, 20)
        Me.TextBox68.TabIndex = 3
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(280, 34)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(60, 24)
        Me.Button33.TabIndex = 4
        Me.Button33.Text = "id"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 68)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 16)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "wh n°"
        '
        'NumericUpDown9
        '
        Me.NumericUpDown9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown9.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown9.Location = New System.Drawing.Point(56, 66)
        Me.NumericUpDown9.Name = "NumericUpDown9"
        Me.NumericUpDown9.Size = New System.Drawing.Size(64, 20)
        Me.NumericUpDown9.TabIndex = 6
        Me.NumericUpDown9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(128, 64)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(100, 24)
        Me.Button35.TabIndex = 7
        Me.Button35.Text = "id + wh"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.NumericUpDown10)
        Me.GroupBox7.Controls.Add(Me.TextBox76)
        Me.GroupBox7.Controls.Add(Me.TextBox79)
        Me.GroupBox7.Controls.Add(Me.TextBox78)
        Me.GroupBox7.Controls.Add(Me.Button38)
        Me.GroupBox7.Location = New System.Drawing.Point(644, 378)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(348, 70)
        Me.GroupBox7.TabIndex = 20
        Me.GroupBox7.Text = "Sur un point puis incrément (mo whN + id)"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(332, 16)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "wh n°  |  dx  |  dy  |  dz"
        '
        'NumericUpDown10
        '
        Me.NumericUpDown10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown10.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown10.Location = New System.Drawing.Point(8, 36)
        Me.NumericUpDown10.Name = "NumericUpDown10"
        Me.NumericUpDown10.Size = New System.Drawing.Size(64, 20)
        Me.NumericUpDown10.TabIndex = 1
        Me.NumericUpDown10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextBox76
        '
        Me.TextBox76.Location = New System.Drawing.Point(76, 36)
        Me.TextBox76.Name = "TextBox76"
        Me.TextBox76.Size = New System.Drawing.Size(64, 20)
        Me.TextBox76.TabIndex = 2
        '
        'TextBox79
        '
        Me.TextBox79.Location = New System.Drawing.Point(144, 36)
        Me.TextBox79.Name = "TextBox79"
        Me.TextBox79.Size = New System.Drawing.Size(64, 20)
        Me.TextBox79.TabIndex = 3
        '
        'TextBox78
        '
        Me.TextBox78.Location = New System.Drawing.Point(212, 36)
        Me.TextBox78.Name = "TextBox78"
        Me.TextBox78.Size = New System.Drawing.Size(64, 20)
        Me.TextBox78.TabIndex = 4
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(280, 34)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(60, 24)
        Me.Button38.TabIndex = 5
        Me.Button38.Text = "mo + id"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox8.Controls.Add(Me.TextBox42)
        Me.GroupBox8.Controls.Add(Me.TextBox43)
        Me.GroupBox8.Controls.Add(Me.TextBox44)
        Me.GroupBox8.Controls.Add(Me.TextBox45)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.NumericUpDown4)
        Me.GroupBox8.Controls.Add(Me.TextBox48)
        Me.GroupBox8.Controls.Add(Me.TextBox47)
        Me.GroupBox8.Controls.Add(Me.TextBox46)
        Me.GroupBox8.Controls.Add(Me.Button6)
        Me.GroupBox8.Location = New System.Drawing.Point(644, 452)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(348, 100)
        Me.GroupBox8.TabIndex = 21
        Me.GroupBox8.Text = "Trou (mo, tr, t1, t2)"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(332, 16)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "wh n°  |  rayon  |  t1 x  |  t1 y  |  t1 z"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown3.Location = New System.Drawing.Point(8, 32)
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown3.TabIndex = 1
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextBox42
        '
        Me.TextBox42.Location = New System.Drawing.Point(72, 32)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(60, 20)
        Me.TextBox42.TabIndex = 2
        '
        'TextBox43
        '
        Me.TextBox43.Location = New System.Drawing.Point(136, 32)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(60, 20)
        Me.TextBox43.TabIndex = 3
        '
        'TextBox44
        '
        Me.TextBox44.Location = New System.Drawing.Point(200, 32)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(60, 20)
        Me.TextBox44.TabIndex = 4
        '
        'TextBox45
        '
        Me.TextBox45.Location = New System.Drawing.Point(264, 32)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(60, 20)
        Me.TextBox45.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(332, 16)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "n  |  t2 x  |  t2 y  |  t2 z"
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown4.Location = New System.Drawing.Point(8, 72)
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown4.TabIndex = 7
        '
        'TextBox48
        '
        Me.TextBox48.Location = New System.Drawing.Point(72, 72)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.Size = New System.Drawing.Size(60, 20)
        Me.TextBox48.TabIndex = 8
        '
        'TextBox47
        '
        Me.TextBox47.Location = New System.Drawing.Point(136, 72)
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.Size = New System.Drawing.Size(60, 20)
        Me.TextBox47.TabIndex = 9
        '
        'TextBox46
        '
        Me.TextBox46.Location = New System.Drawing.Point(200, 72)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.Size = New System.Drawing.Size(60, 20)
        Me.TextBox46.TabIndex = 10
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(264, 70)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(76, 24)
        Me.Button6.TabIndex = 11
        Me.Button6.Text = "Trou"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Controls.Add(Me.NumericUpDown5)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.NumericUpDown6)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.NumericUpDown7)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Controls.Add(Me.NumericUpDown8)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.TextBox50)
        Me.GroupBox9.Controls.Add(Me.Button9)
        Me.GroupBox9.Location = New System.Drawing.Point(644, 556)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(348, 96)
        Me.GroupBox9.TabIndex = 22
        Me.GroupBox9.Text = "Polygone (pe, pg)"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 16)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "wh 1"
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown5.Location = New System.Drawing.Point(8, 32)
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown5.TabIndex = 1
        Me.NumericUpDown5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(72, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 16)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "wh 2"
        '
        'NumericUpDown6
        '
        Me.NumericUpDown6.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown6.Location = New System.Drawing.Point(72, 32)
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown6.TabIndex = 3
        Me.NumericUpDown6.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(136, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 16)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "wh 3"
        '
        'NumericUpDown7
        '
        Me.NumericUpDown7.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown7.Location = New System.Drawing.Point(136, 32)
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown7.TabIndex = 5
        Me.NumericUpDown7.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(200, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 16)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "wh 4 ou 0"
        '
        'NumericUpDown8
        '
        Me.NumericUpDown8.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDown8.Location = New System.Drawing.Point(200, 32)
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown8.TabIndex = 7
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(272, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(68, 16)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "couleur"
        '
        'TextBox50
        '
        Me.TextBox50.Location = New System.Drawing.Point(272, 32)
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.Size = New System.Drawing.Size(68, 20)
        Me.TextBox50.TabIndex = 9
        Me.TextBox50.Text = "1"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(8, 62)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(100, 24)
        Me.Button9.TabIndex = 10
        Me.Button9.Text = "Polygone"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(330, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Paramètre (pa) :  nom  |  valeur"
        '
        'TextBox34
        '
        Me.TextBox34.Location = New System.Drawing.Point(8, 26)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(120, 20)
        Me.TextBox34.TabIndex = 1
        Me.TextBox34.Text = "L1"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.DecimalPlaces = 1
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {100000, 0, 0, Integer.MinValue})
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown2.Location = New System.Drawing.Point(136, 26)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown2.TabIndex = 2
        Me.NumericUpDown2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(244, 24)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 24)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "pa"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(330, 16)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Image (im) :  x  |  y  |  z"
        '
        'TextBox71
        '
        Me.TextBox71.Location = New System.Drawing.Point(8, 78)
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.Size = New System.Drawing.Size(100, 20)
        Me.TextBox71.TabIndex = 5
        '
        'TextBox74
        '
        Me.TextBox74.Location = New System.Drawing.Point(116, 78)
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.Size = New System.Drawing.Size(100, 20)
        Me.TextBox74.TabIndex = 6
        '
        'TextBox73
        '
        Me.TextBox73.Location = New System.Drawing.Point(224, 78)
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.Size = New System.Drawing.Size(110, 20)
        Me.TextBox73.TabIndex = 7
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(8, 108)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(90, 24)
        Me.Button34.TabIndex = 8
        Me.Button34.Text = "im"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(244, 144)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(90, 24)
        Me.Button8.TabIndex = 9
        Me.Button8.Text = "Fermer"
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(640, 672)
        Me.PictureBox3.TabIndex = 0
        '
        'RichTextBox2
        '
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Location = New System.Drawing.Point(656, 8)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(336, 60)
        Me.RichTextBox2.TabIndex = 1
        Me.RichTextBox2.Text = "Choisir un mot-clé pour afficher sa fiche d'aide."
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Button11)
        Me.GroupBox10.Controls.Add(Me.Button12)
        Me.GroupBox10.Controls.Add(Me.Button13)
        Me.GroupBox10.Controls.Add(Me.Button14)
        Me.GroupBox10.Controls.Add(Me.Button15)
        Me.GroupBox10.Controls.Add(Me.Button16)
        Me.GroupBox10.Controls.Add(Me.Button21)
        Me.GroupBox10.Controls.Add(Me.Button25)
        Me.GroupBox10.Controls.Add(Me.Button29)
        Me.GroupBox10.Controls.Add(Me.Button40)
        Me.GroupBox10.Controls.Add(Me.Button41)
        Me.GroupBox10.Location = New System.Drawing.Point(656, 72)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(336, 108)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.Text = "Tracé"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(8, 18)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(60, 24)
        Me.Button11.TabIndex = 0
        Me.Button11.Text = "li"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(72, 18)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(60, 24)
        Me.Button12.TabIndex = 1
        Me.Button12.Text = "mo"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(136, 18)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(60, 24)
        Me.Button13.TabIndex = 2
        Me.Button13.Text = "dr"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(200, 18)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(60, 24)
        Me.Button14.TabIndex = 3
        Me.Button14.Text = "im"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(264, 18)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(60, 24)
        Me.Button15.TabIndex = 4
        Me.Button15.Text = "id"
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(8, 46)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(60, 24)
        Me.Button16.TabIndex = 5
        Me.Button16.Text = "pe"
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(72, 46)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(60, 24)
        Me.Button21.TabIndex = 6
        Me.Button21.Text = "tr"
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(136, 46)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(60, 24)
        Me.Button25.TabIndex = 7
        Me.Button25.Text = "pg"
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(200, 46)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(60, 24)
        Me.Button29.TabIndex = 8
        Me.Button29.Text = "po"
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(264, 46)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(60, 24)
        Me.Button40.TabIndex = 9
        Me.Button40.Text = "ce"
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(8, 74)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(60, 24)
        Me.Button41.TabIndex = 10
        Me.Button41.Text = "ar"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Button17)
        Me.GroupBox11.Controls.Add(Me.Button18)
        Me.GroupBox11.Controls.Add(Me.Button19)
        Me.GroupBox11.Controls.Add(Me.Button26)
        Me.GroupBox11.Controls.Add(Me.Button27)
        Me.GroupBox11.Location = New System.Drawing.Point(656, 184)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(336, 52)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.Text = "Paramètres et calculs"
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(8, 18)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(60, 24)
        Me.Button17.TabIndex = 0
        Me.Button17.Text = "pa"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(72, 18)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(60, 24)
        Me.Button18.TabIndex = 1
        Me.Button18.Text = "ca"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(136, 18)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(60, 24)
        Me.Button19.TabIndex = 2
        Me.Button19.Text = "wh"
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(200, 18)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(60, 24)
        Me.Button26.TabIndex = 3
        Me.Button26.Text = "if"
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(264, 18)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(60, 24)
        Me.Button27.TabIndex = 4
        Me.Button27.Text = "th"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Button20)
        Me.GroupBox12.Controls.Add(Me.Button22)
        Me.GroupBox12.Controls.Add(Me.Button23)
        Me.GroupBox12.Controls.Add(Me.Button24)
        Me.GroupBox12.Controls.Add(Me.Button28)
        Me.GroupBox12.Location = New System.Drawing.Point(656, 244)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(336, 52)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.Text = "Structure"
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(8, 18)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(60, 24)
        Me.Button20.TabIndex = 0
        Me.Button20.Text = "pr"
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(72, 18)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(60, 24)
        Me.Button22.TabIndex = 1
        Me.Button22.Text = "pl"
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(136, 18)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(60, 24)
        Me.Button23.TabIndex = 2
        Me.Button23.Text = "eq"
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(200, 18)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(60, 24)
        Me.Button24.TabIndex = 3
        Me.Button24.Text = "ba"
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(264, 18)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(60, 24)
        Me.Button28.TabIndex = 4
        Me.Button28.Text = "re"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Button39)
        Me.GroupBox13.Controls.Add(Me.Button42)
        Me.GroupBox13.Location = New System.Drawing.Point(656, 304)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(336, 52)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.Text = "Palettes"
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(8, 18)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(156, 24)
        Me.Button39.TabIndex = 0
        Me.Button39.Text = "Palette 1"
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(172, 18)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(156, 24)
        Me.Button42.TabIndex = 1
        Me.Button42.Text = "Palette 2"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(656, 652)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(336, 28)
        Me.Button10.TabIndex = 6
        Me.Button10.Text = "Fermer l'aide"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Mot-clé"
        Me.ColumnHeader1.Width = 60
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Ligne 2"
        Me.ColumnHeader2.Width = 72
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Ligne 3"
        Me.ColumnHeader3.Width = 72
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Ligne 4"
        Me.ColumnHeader4.Width = 72
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Ligne 5"
        Me.ColumnHeader5.Width = 72
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem11, Me.MenuItem16})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9})
        Me.MenuItem1.Text = "&Fichier"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "&Ouvrir..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "&Enregistrer"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "Enregistrer &sous..."
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Text = "Convertir UTF-8 en ANSI..."
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        Me.MenuItem7.Text = "Convertir ANSI en UTF-8..."
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 6
        Me.MenuItem8.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 7
        Me.MenuItem9.Text = "&Quitter"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 1
        Me.MenuItem11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem22})
        Me.MenuItem11.Text = "&Objet"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 0
        Me.MenuItem13.Text = "&Vérifier"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 1
        Me.MenuItem14.Text = "Vue &3D"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 2
        Me.MenuItem15.Text = "-"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 3
        Me.MenuItem22.Text = "Paramètres et images (pa, im)..."
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 2
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem23, Me.MenuItem17, Me.MenuItem10, Me.MenuItem12})
        Me.MenuItem16.Text = "&Aide"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 0
        Me.MenuItem23.Text = "Aide des mots-clés"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 1
        Me.MenuItem17.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 2
        Me.MenuItem10.Text = "Manuel des objets 3D (PDF)"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.Text = "Catalogue des profils (PDF)"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 692)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3, Me.StatusBarPanel4})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1000, 22)
        Me.StatusBar1.TabIndex = 23
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel1.Text = "Fichier :"
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Text = ""
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Text = ""
        Me.StatusBarPanel3.Width = 80
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Text = "Ligne : 0"
        Me.StatusBarPanel4.Width = 100
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 714)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Button37)
        Me.Controls.Add(Me.Button36)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.GroupBox15)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.GroupBox17)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.StatusBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NORVEVEL - VerifOBJET"
        Me.ToolTip1.SetToolTip(Me.Button1, "Vérifie la description et prépare la vue 3D")
        Me.ToolTip1.SetToolTip(Me.Button2, "Ouvre la vue 3D (Dyna3D)")
        Me.ToolTip1.SetToolTip(Me.Button3, "Insère un point wh au curseur")
        Me.ToolTip1.SetToolTip(Me.Button35, "Insère un incrément id puis un point wh numéroté")
        Me.ToolTip1.SetToolTip(Me.Button38, "Insère un déplacement sur le point whN puis un incrément id")
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
