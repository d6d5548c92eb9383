Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAN02
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Text34 As System.Windows.Forms.TextBox
    Friend WithEvents Text35 As System.Windows.Forms.TextBox
    Friend WithEvents Text36 As System.Windows.Forms.TextBox
    Friend WithEvents Text37 As System.Windows.Forms.TextBox
    Friend WithEvents Text38 As System.Windows.Forms.TextBox
    Friend WithEvents Text32 As System.Windows.Forms.TextBox
    Friend WithEvents Text39 As System.Windows.Forms.TextBox
    Friend WithEvents Text40 As System.Windows.Forms.TextBox
    Friend WithEvents Text21 As System.Windows.Forms.TextBox
    Friend WithEvents Text23 As System.Windows.Forms.TextBox
    Friend WithEvents Text24 As System.Windows.Forms.TextBox
    Friend WithEvents Text25 As System.Windows.Forms.TextBox
    Friend WithEvents Text26 As System.Windows.Forms.TextBox
    Friend WithEvents Text27 As System.Windows.Forms.TextBox
    Friend WithEvents Text28 As System.Windows.Forms.TextBox
    Friend WithEvents Text22 As System.Windows.Forms.TextBox
    Friend WithEvents Text29 As System.Windows.Forms.TextBox
    Friend WithEvents Text30 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Text51 As System.Windows.Forms.TextBox
    Friend WithEvents Text52 As System.Windows.Forms.TextBox
    Friend WithEvents Text53 As System.Windows.Forms.TextBox
    Friend WithEvents Text54 As System.Windows.Forms.TextBox
    Friend WithEvents Text55 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' From here on the declarations use the short type names GroupBox, TextBox and Button. These
    ''' resolve to the same System.Windows.Forms types as the fully qualified names above, through
    ''' imports that reach this file.
    ''' </summary>
    Friend WithEvents GroupBox6 As GroupBox
    ''' <summary>
    ''' Text61 through Text76 are declared out of numeric order, so their order here says nothing
    ''' about tab order or layout.
    ''' </summary>
    Friend WithEvents Text66 As TextBox
    Friend WithEvents Text73 As TextBox
    Friend WithEvents Text76 As TextBox
    Friend WithEvents Text72 As TextBox
    Friend WithEvents Text75 As TextBox
    Friend WithEvents Text71 As TextBox
    Friend WithEvents Text74 As TextBox
    Friend WithEvents Text65 As TextBox
    Friend WithEvents Text70 As TextBox
    Friend WithEvents Text64 As TextBox
    Friend WithEvents Text69 As TextBox
    Friend WithEvents Text63 As TextBox
    Friend WithEvents Text68 As TextBox
    Friend WithEvents Text62 As TextBox
    Friend WithEvents Text67 As TextBox
    Friend WithEvents Text61 As TextBox
    Friend WithEvents CmdAttached As Button

    ''' <summary>
    ''' The fields from here on use Dim at class level, which makes them Private to FrmAN02 and its
    ''' other partial parts, and none of them is WithEvents. Until assigned, the Strings hold
    ''' Nothing, NumRec holds 0 and every Boolean holds False.
    ''' </summary>
    Dim UUID As String
    Dim NumRec As Integer
    ''' <summary>
    ''' DS stays Nothing until a DataSet is assigned to it, so reading its Tables before then throws
    ''' a NullReferenceException.
    ''' </summary>
    Dim DS As DataSet
    ''' <summary>
    ''' Id_Number is a ListBox held without WithEvents, so no Handles clause can attach to its
    ''' events. It is created here (ShowPosition reads it on every load) but put in no Controls
    ''' collection, so it is not shown on the form.
    ''' </summary>
    Dim Id_Number As New ListBox
    Dim IsChanged As Boolean
    Dim bDoNotEdit As Boolean
    Dim Ok As Boolean
    Dim NewEdit As Boolean
    Dim SExit As Boolean
    ''' <summary>
    ''' Text56 through Text60 are plain Strings, not controls, even though Text55 and Text61 are
    ''' TextBoxes. Code that treats these five names as TextBoxes, for example by reading
    ''' Text56.Text, will not compile.
    ''' </summary>
    Dim Text56 As String
    Dim Text57 As String
    Dim Text58 As String
    Dim Text59 As String
    Dim Text60 As String
End Class
