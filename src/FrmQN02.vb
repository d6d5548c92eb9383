Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmQN02
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmdFields As System.Windows.Forms.Button
    Friend WithEvents Cmd1 As System.Windows.Forms.Button
    Friend WithEvents Cmd2 As System.Windows.Forms.Button
    Friend WithEvents FNameE As System.Windows.Forms.TextBox
    Friend WithEvents TAddrA As System.Windows.Forms.TextBox
    Friend WithEvents TNameA As System.Windows.Forms.TextBox
    Friend WithEvents FAddrA As System.Windows.Forms.TextBox
    Friend WithEvents FNameA As System.Windows.Forms.TextBox
    Friend WithEvents TAddrE As System.Windows.Forms.TextBox
    Friend WithEvents TNameE As System.Windows.Forms.TextBox
    Friend WithEvents FAddrE As System.Windows.Forms.TextBox
    Friend WithEvents CmdNew As System.Windows.Forms.Button
    Friend WithEvents CmdAttached As System.Windows.Forms.Button

    ''' <summary>
    ''' UUID is Private and has no initializer, so it holds Nothing until some code assigns it.
    ''' </summary>
    Private UUID As String

    ''' <summary>
    ''' A Dim at class level is Private, so DS is a per-form field; each new form gets its own
    ''' DataSet, which starts with no tables.
    ''' </summary>
    Dim DS As DataSet = New DataSet
    ''' <summary>
    ''' SFind starts as an assigned String rather than Nothing, unlike UUID above.
    ''' </summary>
    Dim SFind As String = ""

    ''' <summary>
    ''' Each name carries its own As New, so LSolM and RMoney are two separate ListBox objects, both
    ''' built when the form instance is built.
    ''' </summary>
    Dim LSolM As New ListBox, RMoney As New ListBox

    ''' <summary>
    ''' A Byte holds 0 to 255, so tTypeCode cannot take a value outside that range; it starts at 1.
    ''' </summary>
    Dim tTypeCode As Byte = 1

    ''' <summary>
    ''' Id_Number and the three ListBox fields below it are also built when the form is built, each
    ''' with its own empty Items collection.
    ''' </summary>
    Dim Id_Number As New ListBox

    Dim Width_List As New ListBox

    Dim Serial_List As New ListBox

    Dim Caption_List As New ListBox

    ''' <summary>
    ''' NumRec and S_NumRec have no initializer, so they start at 0.
    ''' </summary>
    Dim NumRec As Integer

    Dim S_NumRec As Integer

    ''' <summary>
    ''' IsChanged and bDoNotEdit start False explicitly, while Ok, NewEdit and SExit below start
    ''' False only by default.
    ''' </summary>
    Dim IsChanged As Boolean = False

    Dim bDoNotEdit As Boolean = False

    Dim Ok As Boolean

    Dim NewEdit As Boolean

    Dim SExit As Boolean

    ''' <summary>
    ''' LastCol and LastRow start at 0, which is also the index of the first row and column in a
    ''' DataGridView.
    ''' </summary>
    Dim LastCol As Integer

    Dim LastRow As Integer

    ''' <summary>
    ''' i and j are fields rather than locals, so every method of the form shares them; a loop in
    ''' one method that changes i also changes what any other method reads from it.
    ''' </summary>
    Dim i As Integer

    Dim j As Integer

    ''' <summary>
    ''' InitializeComponent has to run first, because until it does every control field above is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form is disposed even if disposing the components
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization and managed objects are
            ' left alone; components is Nothing when no component was ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
