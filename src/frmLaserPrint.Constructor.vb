' Sets up the form with its constructor, its disposal of designer components, and per-instance
' fields starting at False, zero or a resource path.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.IO
Partial Public Class frmLaserPrint
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim dragging As Boolean = False

    Dim startX As Integer = 0
    Dim startY As Integer = 0

    Dim Index As Integer = 0

    Dim Y As Integer = 0
    Dim Lines As Integer = 0
    Dim LineCount As Integer = 0

    Dim PageNo As Integer = 0
    ''' <summary>
    ''' Built per instance before InitializeComponent runs; a GCompanyCode of X yields the startup
    ''' folder plus \Resources\X, with no trailing separator.
    ''' </summary>
    Dim Path As String = Application.StartupPath & "\Resources\" & GCompanyCode

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form dispose even if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
