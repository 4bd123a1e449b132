Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    Public Printer As New VB6.Printer

    Dim pathAddr As New ClsAddrHandle

    ''' <summary>
    ''' WithEvents lets this form handle the WebClient's events through Handles clauses.
    ''' </summary>
    Private WithEvents internet As New WebClient

    ''' <summary>
    ''' This list and the three below start empty and are untyped, so they accept any object.
    ''' </summary>
    Dim KeepPrice As New ArrayList()

    Dim FromPostCode As New ArrayList()

    Dim ToPostCode As New ArrayList()

    Dim SendTime As New ArrayList()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally ensures base disposal runs even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的

End Class
