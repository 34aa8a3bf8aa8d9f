Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Imaging
Imports Trader.DBUtil
Imports BarcodeLib
Imports QRCoder
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRollPrint
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Object
    Dim Ctrl As Control

    'Int

    'Frm
    Dim frm As Object

    'Strings


    'PictureBox
    Dim pbBox As PictureBox

End Class
