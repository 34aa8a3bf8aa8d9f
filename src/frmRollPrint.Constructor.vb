' Sets up the roll print form by building its designer controls and disposing of them, and holds
' the fields for window drag and print layout state.
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports FlexCell
Imports System.Drawing.Printing
Partial Public Class frmRollPrint
    Inherits System.Windows.Forms.Form

#Region "Common Windows Functions"

    Private dragging As Boolean = False
    Private startX As Integer = 0
    Private startY As Integer = 0

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Base disposal sits in Finally so it still runs if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

#Region " Used Defined Variables & Routine"

    Private Index As Integer = 0
    Private Y As Integer = 0
    Private Lines As Integer = 0
    Private LineCount As Integer = 0
    Private PageNo As Integer = 0
    Private PrintScheme As String = "Thermal Print"
    Private Printer As String = ""
    ''' <summary>
    ''' Evaluated once, when the form is constructed, so a later change to GCompanyCode does not
    ''' change this path.
    ''' </summary>
    Private Path As String = Application.StartupPath & "\Resources\" & GCompanyCode

#End Region

End Class
