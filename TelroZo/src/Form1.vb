' Declares one partial part of the main window class: the controls it shows, plus a few fields and
' message constants that its other parts share. The controls are tab pages; grids for children,
' spouses, other people and sources; text boxes for one person's identifiers, names, dates, places
' and notes; and buttons that act on that record. Every control field is declared WithEvents, so
' handlers in any other part of the class can bind to them through Handles clauses. The
' class-level fields keep state between handler calls, and the constants supply fixed label text
' and the messages shown when the free-version limits are reached.
Imports System.Drawing.Drawing2D
Imports System.Web
Imports Ionic.Zip
Imports System.Timers

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend fields are visible to the whole assembly. Assigning a new control to a WithEvents
    ''' field detaches Handles-bound handlers from the old control and attaches them to the new one,
    ''' so replace a control through its field to keep its events wired.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Save and undo are separate buttons, each raising its own Click event, so whatever one does
    ''' to the record the other sees only through shared state.
    ''' </summary>
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    ''' <summary>
    ''' The column fields are numbered out of order and with gaps, so when changing a grid's layout,
    ''' find a column by its field name rather than by its place in this list.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each of these grids is its own DataGridView with its own row indices and events, so a row
    ''' number taken from one grid does not point into another.
    ''' </summary>
    Friend WithEvents DataGridViewChildren As System.Windows.Forms.DataGridView
    Friend WithEvents TextBoxMother As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFather As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These are TextBox controls, so any row number kept in them is text and must be parsed before
    ''' it can serve as an index. An empty box does not parse as an Integer.
    ''' </summary>
    Friend WithEvents TextBoxMotherRow As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFatherRow As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCurrentRow As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridViewSpouse As System.Windows.Forms.DataGridView
    Friend WithEvents btnSibling As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPrivateNotes As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxOtherSurname As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxWhereBorn As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMotherID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxForename As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSurname As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDOB As System.Windows.Forms.TextBox
    Friend WithEvents btnOther As System.Windows.Forms.Button
    Friend WithEvents btnSpouse As System.Windows.Forms.Button
    Friend WithEvents btnChild As System.Windows.Forms.Button
    Friend WithEvents btnMother As System.Windows.Forms.Button
    Friend WithEvents btnFather As System.Windows.Forms.Button
    Friend WithEvents TextBoxID As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFatherID As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ComboBox accepts typed text outside its item list unless DropDownStyle is DropDownList, so
    ''' code reading the selected sex cannot assume a listed value.
    ''' </summary>
    Friend WithEvents ComboBoxSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Search text and its trigger are separate controls, so the text can change between typing and
    ''' the click that reads it.
    ''' </summary>
    Friend WithEvents TextBoxFind As System.Windows.Forms.TextBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewOther As System.Windows.Forms.DataGridView
    Friend WithEvents btnSeeMarriage As System.Windows.Forms.Button
    Friend WithEvents btnSeeOther As System.Windows.Forms.Button
    Friend WithEvents lblHasNotes As System.Windows.Forms.Label
    Friend WithEvents btnAscendants As System.Windows.Forms.Button
    Friend WithEvents btnChangeFather As System.Windows.Forms.Button
    Friend WithEvents btnChangeMother As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component serves many controls, each getting its own text through SetToolTip on
    ''' this single instance.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnOtherNotRelated As System.Windows.Forms.Button
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBoxWhereDied As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ContainerControl instances can host child controls and track which one is active for focus.
    ''' Their names stand as declared, including the differing capitalisation, and Handles clauses
    ''' must match that spelling.
    ''' </summary>
    Friend WithEvents leftraftingcontainer As System.Windows.Forms.ContainerControl
    Friend WithEvents leftRaftingContainer1 As System.Windows.Forms.ContainerControl
    Friend WithEvents bottomRaftingContainer As System.Windows.Forms.ContainerControl
    Friend WithEvents TextBoxDOD As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewSource As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAddSource As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The dialog's FileName is meaningful only after ShowDialog returns DialogResult.OK. On Cancel
    ''' it keeps whatever value it held before.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' LinkLabel controls raise LinkClicked when the link area is clicked, so handlers for the link
    ''' itself bind to that event.
    ''' </summary>
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents btnAddPlace2 As System.Windows.Forms.Button
    Friend WithEvents TextBoxAddPlace2 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents btnDelPlace2 As System.Windows.Forms.Button
    ''' <summary>
    ''' ListBox Items accept any object and display its ToString text. SelectedIndex is -1 when
    ''' nothing is selected, so check it before indexing Items.
    ''' </summary>
    Friend WithEvents ListBoxNamesPlaceOfDeath As System.Windows.Forms.ListBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNamesPlaceODGroup As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Checked starts False unless set otherwise, and toggling it raises CheckedChanged whether the
    ''' change comes from the user or from code.
    ''' </summary>
    Friend WithEvents chkAltNames As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Double fields default to 0. Dividing by Xratio or Yratio before they are assigned yields
    ''' Infinity or NaN rather than raising an exception, so any such division needs a guard against
    ''' a zero ratio.
    ''' </summary>
    Dim intX As Double
    Dim intY As Double
    Dim Xratio As Double
    Dim Yratio As Double
    ''' <summary>
    ''' Bitmap fields start as Nothing. A Bitmap holds unmanaged GDI+ memory, so replacing one
    ''' without calling Dispose on the old image keeps that memory until finalization.
    ''' </summary>
    Private MyImage As Bitmap
    Private MySourceImage As Bitmap
    ''' <summary>
    ''' The default of 0 is also the index of a grid's first row, so this value alone cannot tell
    ''' "no row clicked yet" from "first row clicked".
    ''' </summary>
    Private iClickedRow As Integer
    ''' <summary>
    ''' Kept at class level so a double-click noted in one event handler can be read in another. It
    ''' stays True until some code sets it back to False.
    ''' </summary>
    Private mbDoubleClicked As Boolean

    ''' <summary>
    ''' Private constants are visible to every part of this partial class but not outside it, and
    ''' the compiler inlines the string at each use.
    ''' </summary>
    Private Const FORENAME As String = "Given names"
    Private Const SURNAME As String = "Family name"
    ''' <summary>
    ''' Built at compile time from literals joined with &amp; across continued lines. Each pair of
    ''' vbNewLine (carriage return plus line feed) leaves one blank line between paragraphs when
    ''' shown in a message box.
    ''' </summary>
    Private Const sMAXPEOPLE As String = "You cannot add another person to this family." & vbNewLine & vbNewLine & _
    "The free version of XY Family Tree allows 2 families, each with a maximum of 50 people." _
    & vbNewLine & vbNewLine & "By making a modest donation you will receive a Key Code that will remove these limitations." _
    & vbNewLine & vbNewLine & "Using the menu bar above, click Help > Donate."
    ''' <summary>
    ''' Differs from sMAXPEOPLE only in its first sentence. The limits of 2 families and 50 people
    ''' are literal text in all three messages, and nothing here ties them to the checks that
    ''' enforce the limits, so changing a limit means editing each string by hand.
    ''' </summary>
    Private Const sMAXFAMILIES As String = "You cannot add another family." & vbNewLine & vbNewLine & _
    "The free version of XY Family Tree allows 2 families, each with a maximum of 50 people." _
    & vbNewLine & vbNewLine & "By making a modest donation you will receive a Key Code that will remove these limitations." _
    & vbNewLine & vbNewLine & "Using the menu bar above, click Help > Donate."

    ''' <summary>
    ''' Unlike the two messages above, this one has no opening refusal sentence, so it reads as a
    ''' general notice rather than a reply to a blocked add.
    ''' </summary>
    Private Const sNOTLICENSED As String = "The free version of XY Family Tree allows 2 families, each with a maximum of 50 people." & _
    vbNewLine & vbNewLine & "If you make a modest donation you will receive a Key Code that will allow unlimited families and people." _
    & vbNewLine & vbNewLine & "Using the menu bar above, click Help > Donate."

End Class
