Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports SAD.SQL_c

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmAM01
    Inherits System.Windows.Forms.Form

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A Dim at class level declares a Private field. A Boolean starts as False until code
    ''' assigns it.
    ''' </summary>
    Dim Ok As Boolean
    ''' <summary>
    ''' SExit is a Private Boolean, so it is False on a new instance.
    ''' </summary>
    Dim SExit As Boolean
    ''' <summary>
    ''' DS is Nothing until a DataSet is assigned. Any member access, such as DS.Tables, before
    ''' that point throws a NullReferenceException.
    ''' </summary>
    Dim DS As DataSet
    ''' <summary>
    ''' NewEdit starts as False on each new instance of the form.
    ''' </summary>
    Dim NewEdit As Boolean
    ''' <summary>
    ''' NumRec is a 64-bit Long that starts at 0. Narrowing it to Integer overflows above
    ''' Integer.MaxValue: CInt applied to 3,000,000,000 throws an OverflowException.
    ''' </summary>
    Dim NumRec As Long

    'Параметры записи
    Dim UUID As String
    ''' <summary>
    ''' Id_Number holds a ListBox but is not declared WithEvents, so no Handles clause can bind
    ''' to it; its events can only be attached with AddHandler. It is Nothing until assigned.
    ''' Storing a control in a field does not add it to the form's Controls collection.
    ''' </summary>
    Dim Id_Number As ListBox
    ''' <summary>
    ''' IsChanged is a Boolean that starts as False. Nothing in these declarations sets it; any
    ''' change comes from code that assigns it.
    ''' </summary>
    Dim IsChanged As Boolean
    ''' <summary>
    ''' T_0105 is a String, while T0105 above is a Label. A leading underscore therefore does
    ''' not mark one kind of member: T_0104 is a Label and T_0105 is text. T_0105 is Nothing
    ''' until assigned, so calling T_0105.Length before then throws.
    ''' </summary>
    Dim T_0105 As String

    ''' <summary>
    ''' Page and Pages both start at 0. Integer division by Pages with the \ operator while it
    ''' is still 0 throws a DivideByZeroException. A page test such as Page &lt; Pages is False
    ''' at first, because 0 &lt; 0 is False.
    ''' </summary>
    Dim Page As Integer
    Dim Pages As Integer

End Class
