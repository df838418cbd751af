' Declares part of the Form1 window class: the Windows Forms controls and components it holds as
' Friend fields, namely numeric spinners, labels, text boxes, buttons, group boxes, a panel, a
' picture box, a rich text box, a menu item and a tooltip. Each field is WithEvents, so a Form1
' method that names one of them in a Handles clause is attached to whatever object is assigned to
' that field, and is moved to the new object when the field is reassigned. Option Strict Off
' allows implicit narrowing conversions and late binding in this file.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Each field holds Nothing until a control is assigned to it, so reading its properties
	''' earlier throws NullReferenceException.
	''' </summary>
	Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
	Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
	''' <summary>
	''' NumericUpDown keeps a Decimal Value between Minimum and Maximum, and setting Value outside
	''' that range throws ArgumentOutOfRangeException.
	''' </summary>
	Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents TextBox50 As System.Windows.Forms.TextBox
	Friend WithEvents Label29 As System.Windows.Forms.Label
	''' <summary>
	''' A Panel or GroupBox positions its child controls relative to itself, and hiding or disabling
	''' it does the same to them.
	''' </summary>
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	''' <summary>
	''' MenuItem belongs to the MainMenu and ContextMenu system rather than ToolStrip, so it is not
	''' a Control and appears only inside a menu that contains it.
	''' </summary>
	Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
	Friend WithEvents Button10 As System.Windows.Forms.Button
	Friend WithEvents Button11 As System.Windows.Forms.Button
	Friend WithEvents Button12 As System.Windows.Forms.Button
	Friend WithEvents Button13 As System.Windows.Forms.Button
	Friend WithEvents Button14 As System.Windows.Forms.Button
	Friend WithEvents Button15 As System.Windows.Forms.Button
	Friend WithEvents Button16 As System.Windows.Forms.Button
	Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Friend WithEvents Button18 As System.Windows.Forms.Button
	Friend WithEvents Button19 As System.Windows.Forms.Button
	Friend WithEvents Button20 As System.Windows.Forms.Button
	Friend WithEvents Button21 As System.Windows.Forms.Button
	Friend WithEvents Button22 As System.Windows.Forms.Button
	Friend WithEvents Button23 As System.Windows.Forms.Button
	Friend WithEvents Button24 As System.Windows.Forms.Button
	Friend WithEvents Button25 As System.Windows.Forms.Button
	Friend WithEvents Button26 As System.Windows.Forms.Button
	Friend WithEvents Button27 As System.Windows.Forms.Button
	Friend WithEvents Button28 As System.Windows.Forms.Button
	Friend WithEvents Button29 As System.Windows.Forms.Button
	Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
	''' <summary>
	''' Unlike TextBox, a RichTextBox can hold formatting for ranges of its text, which its Rtf
	''' property returns along with the plain Text.
	''' </summary>
	Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
	''' <summary>
	''' ToolTip is a component, not a control: one instance gives tip text to many controls through
	''' SetToolTip and is never added to a Controls collection.
	''' </summary>
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
	Friend WithEvents TextBox51 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox52 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox53 As System.Windows.Forms.TextBox
	Friend WithEvents Button30 As System.Windows.Forms.Button
	Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox55 As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
	Friend WithEvents TextBox56 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox57 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox58 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox59 As System.Windows.Forms.TextBox
	Friend WithEvents Button31 As System.Windows.Forms.Button
	Friend WithEvents TextBox60 As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
	Friend WithEvents TextBox61 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox62 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox63 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox64 As System.Windows.Forms.TextBox
	Friend WithEvents Button32 As System.Windows.Forms.Button
	Friend WithEvents TextBox65 As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
	Friend WithEvents TextBox66 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox67 As System.Windows.Forms.TextBox
End Class
