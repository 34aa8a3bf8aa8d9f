' Holds the form's counter, payment-label and KOT printing controls as WithEvents fields, so
' methods anywhere in the class can handle their events through Handles clauses.
Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Private, like bClose and cboKOT, so only code inside frmFullPOS can reach it, while the
    ''' Public controls can be read or replaced from outside the form.
    ''' </summary>
    Private WithEvents btnClear As System.Windows.Forms.Button
    Public WithEvents lblCardAmount As System.Windows.Forms.Label
    Public WithEvents lblBankLedger As System.Windows.Forms.Label
    Public WithEvents lblBalance As System.Windows.Forms.Label
    Public WithEvents lblCash As System.Windows.Forms.Label
    Public WithEvents lblCounter As System.Windows.Forms.Label
    Public WithEvents cboCounter As System.Windows.Forms.ComboBox

    Private WithEvents bClose As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents chkKOTAutoPrint As System.Windows.Forms.CheckBox
    Public WithEvents cboKOTPrinter As System.Windows.Forms.ComboBox
    Public WithEvents cboKOTPrintScheme As System.Windows.Forms.ComboBox
    Public WithEvents btnKOTPrintDesign As System.Windows.Forms.Button
    Public WithEvents cboTable As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Assigning a new grid to this WithEvents field moves any Handles-wired event handlers from
    ''' the old grid to the new one.
    ''' </summary>
    Public WithEvents grdKOT As FlexCell.Grid
    Public WithEvents txtInvNoK As System.Windows.Forms.TextBox
    Private WithEvents cboKOT As System.Windows.Forms.ComboBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents cboCopy As System.Windows.Forms.ComboBox
    Public WithEvents Label14 As System.Windows.Forms.Label
End Class
