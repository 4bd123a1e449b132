Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient

Imports System.Net

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so a method with a Handles clause on one of these controls stays wired
    ''' to whichever control the field currently refers to.
    ''' </summary>
    Friend WithEvents barKD123 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents meuKD123 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtProductInfo As System.Windows.Forms.TextBox
    Friend WithEvents meuAirfex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meuTTKD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meuTTKD2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meuUC56 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meuYTO3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meuSTO4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meuUnitop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromACNumber As System.Windows.Forms.TextBox
    Friend WithEvents ChkMSG As System.Windows.Forms.CheckBox
    Friend WithEvents PayOfKD As System.Windows.Forms.TextBox
    Friend WithEvents LblFromName As System.Windows.Forms.Label
    Friend WithEvents ChkSameDay As System.Windows.Forms.CheckBox
    Friend WithEvents ChkNormal As System.Windows.Forms.CheckBox
    Friend WithEvents ChkLowCost As System.Windows.Forms.CheckBox
    Friend WithEvents meuMoreEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChkFragile As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Weight As System.Windows.Forms.TextBox
    Friend WithEvents ChkPayByCash As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPayByCycle As System.Windows.Forms.CheckBox
    Friend WithEvents SendTime4 As System.Windows.Forms.TextBox
    Friend WithEvents meuSTO5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meuYTO4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meuZTO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meuZTO2 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Being Public, these fields are read and written from other forms through Form7's default
    ''' instance, as Form8 and Form91 do with Form7.fgFastKDPrint.
    ''' </summary>
    Public fgRegisterOK As Integer
    ''' <summary>
    ''' Form8 and Form91 set this to 0 before filling Form7's receiver or sender boxes from a pasted
    ''' address or a saved sender record.
    ''' </summary>
    Public fgAutoComplete As Integer
    ''' <summary>
    ''' When 1, Form8 sets its fgAutoImportError if a pasted address has too many separators. Form91
    ''' then disables delete and default-sender editing while the NormalKDmodeInProcess setting is
    ''' "1", and saves CurrSender only if that setting is exactly "0". When 0, Form91 always saves
    ''' CurrSender on picking a sender.
    ''' </summary>
    Public fgFastKDPrint As Integer
    Public fgBatchKDPrint As Integer
    Public CurrIniFile As String

    '调整窗口和控件大小
    Private Const PrintWidthRate As Single = 0.909
    Private Const PrintHeightRate As Single = 0.916
    Friend CurrFontSizeRate As Single
    ''' <summary>
    ''' FontStyle is a flags enumeration, so the bold and italic settings can be combined with Or
    ''' into one style; a field that is never set stays at zero, which is FontStyle.Regular.
    ''' </summary>
    Friend CurrFontBold As FontStyle
    ''' <summary>
    ''' Set the same way as CurrFontBold, so the two can be joined with Or into one style.
    ''' </summary>
    Friend CurrFontItalic As FontStyle
    Private FormAutoSizeRate As Single
    Private FromHeightIncForWin7 As Integer
    Private OldMenu As Integer
    Private SubMode As Integer
    Private OldSubMode As Integer
    Private fgSendOrReceiver As Integer
End Class
