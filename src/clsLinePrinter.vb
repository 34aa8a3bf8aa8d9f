Imports System.IO

''' <summary>
''' Sends text and ESC/POS commands to a line or thermal printer as raw bytes, through the
''' system's print spooler (lp), bypassing the printer driver.
''' </summary>
Public Class clsLinePrinter

    ''' <summary>
    ''' Prints a text file as it stands.
    ''' </summary>
    Public Sub BillPrint(ByVal PrinterName As String, ByVal FilePath As String)
        SendBytes(PrinterName, File.ReadAllBytes(FilePath))
    End Sub

    ''' <summary>
    ''' Sends the paper-cut command.
    ''' </summary>
    Public Sub AutoCut(ByVal PrinterName As String, ByVal Command As String)
        SendString(PrinterName, Command)
    End Sub

    ''' <summary>
    ''' Sends the drawer-kick command; the drawer hangs on the printer.
    ''' </summary>
    Public Sub CashDrawer(ByVal PrinterName As String, ByVal Command As String)
        SendString(PrinterName, Command)
    End Sub

    Public Sub SendString(ByVal PrinterName As String, ByVal Text As String)
        SendBytes(PrinterName, System.Text.Encoding.GetEncoding("iso-8859-1").GetBytes(Text))
    End Sub

    Public Sub SendBytes(ByVal PrinterName As String, ByVal Bytes As Byte())
        Dim psi As New ProcessStartInfo("lp", "-s -o raw" & If(PrinterName = "", "", " -d """ & PrinterName & """"))
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        Dim p As Process = Process.Start(psi)
        p.StandardInput.BaseStream.Write(Bytes, 0, Bytes.Length)
        p.StandardInput.Close()
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New IOException("Printer " & PrinterName & " did not take the job")
    End Sub
End Class
