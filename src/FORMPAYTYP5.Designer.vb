Imports System.ComponentModel
Imports ZalviBex.GUIControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPayTyp5
    Inherits FormBase

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As IContainer
    Public ToolTip1 As ToolTip
    Public WithEvents cmdOK As WinButtonEx
    Public WithEvents cmdCancel As WinButtonEx
    Public WithEvents szCardNmbr As WinTextBoxControl
    Public WithEvents szBankNmbr As WinTextBoxControl
    Public WithEvents szDate As WinTextBoxControl
    Public WithEvents szAccountNmbr As WinTextBoxControl
    Public WithEvents szSeqNmbr As WinTextBoxControl
    Public WithEvents LabelCardNumber As Label
    Public WithEvents LabelCardInfo As Label
    Public WithEvents LabelBankNmbr As Label
    Public WithEvents HeadlineCreditCardInfo As Label
    Public WithEvents LabelExpireDate As Label
    Public WithEvents LabelAccountNumber As Label
    Public WithEvents LabelTransactionNumber As Label
    Public WithEvents txtAuthCode As WinTextBoxControl
    Public WithEvents Label1 As Label
    Public WithEvents meldung As Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New Container()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.cmdOK = New WinButtonEx()
        Me.cmdCancel = New WinButtonEx()
        Me.szCardNmbr = New WinTextBoxControl()
        Me.szBankNmbr = New WinTextBoxControl()
        Me.szDate = New WinTextBoxControl()
        Me.szAccountNmbr = New WinTextBoxControl()
        Me.szSeqNmbr = New WinTextBoxControl()
        Me.LabelCardNumber = New Label()
        Me.LabelCardInfo = New Label()
        Me.LabelBankNmbr = New Label()
        Me.HeadlineCreditCardInfo = New Label()
        Me.LabelExpireDate = New Label()
        Me.LabelAccountNumber = New Label()
        Me.LabelTransactionNumber = New Label()
        Me.txtAuthCode = New WinTextBoxControl()
        Me.Label1 = New Label()
        Me.meldung = New Label()
        Me.SuspendLayout()
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Location = New System.Drawing.Point(600, 130)
        Me.cmdOK.Size = New System.Drawing.Size(160, 80)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Location = New System.Drawing.Point(600, 310)
        Me.cmdCancel.Size = New System.Drawing.Size(160, 80)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Abbruch"
        Me.szCardNmbr.Name = "szCardNmbr"
        Me.szCardNmbr.Location = New System.Drawing.Point(230, 130)
        Me.szCardNmbr.Size = New System.Drawing.Size(300, 30)
        Me.szCardNmbr.TabIndex = 0
        Me.szBankNmbr.Name = "szBankNmbr"
        Me.szBankNmbr.Location = New System.Drawing.Point(230, 175)
        Me.szBankNmbr.Size = New System.Drawing.Size(300, 30)
        Me.szBankNmbr.TabIndex = 1
        Me.szDate.Name = "szDate"
        Me.szDate.Location = New System.Drawing.Point(230, 220)
        Me.szDate.Size = New System.Drawing.Size(300, 30)
        Me.szDate.TabIndex = 2
        Me.szAccountNmbr.Name = "szAccountNmbr"
        Me.szAccountNmbr.Location = New System.Drawing.Point(230, 265)
        Me.szAccountNmbr.Size = New System.Drawing.Size(300, 30)
        Me.szAccountNmbr.TabIndex = 3
        Me.szSeqNmbr.Name = "szSeqNmbr"
        Me.szSeqNmbr.Location = New System.Drawing.Point(230, 310)
        Me.szSeqNmbr.Size = New System.Drawing.Size(300, 30)
        Me.szSeqNmbr.TabIndex = 4
        Me.LabelCardNumber.Name = "LabelCardNumber"
        Me.LabelCardNumber.Location = New System.Drawing.Point(20, 130)
        Me.LabelCardNumber.Size = New System.Drawing.Size(200, 30)
        Me.LabelCardNumber.Text = "Karten-Nr.:"
        Me.LabelCardInfo.Name = "LabelCardInfo"
        Me.LabelCardInfo.Location = New System.Drawing.Point(20, 90)
        Me.LabelCardInfo.Size = New System.Drawing.Size(760, 30)
        Me.LabelCardInfo.Text = "Karte nicht lesbar: Kartendaten von Hand eingeben"
        Me.LabelBankNmbr.Name = "LabelBankNmbr"
        Me.LabelBankNmbr.Location = New System.Drawing.Point(20, 175)
        Me.LabelBankNmbr.Size = New System.Drawing.Size(200, 30)
        Me.LabelBankNmbr.Text = "Bank-Nr.:"
        Me.HeadlineCreditCardInfo.Name = "HeadlineCreditCardInfo"
        Me.HeadlineCreditCardInfo.Location = New System.Drawing.Point(20, 55)
        Me.HeadlineCreditCardInfo.Size = New System.Drawing.Size(760, 30)
        Me.HeadlineCreditCardInfo.Text = "Kreditkarte"
        Me.LabelExpireDate.Name = "LabelExpireDate"
        Me.LabelExpireDate.Location = New System.Drawing.Point(20, 220)
        Me.LabelExpireDate.Size = New System.Drawing.Size(200, 30)
        Me.LabelExpireDate.Text = "Gültig bis:"
        Me.LabelAccountNumber.Name = "LabelAccountNumber"
        Me.LabelAccountNumber.Location = New System.Drawing.Point(20, 265)
        Me.LabelAccountNumber.Size = New System.Drawing.Size(200, 30)
        Me.LabelAccountNumber.Text = "Konto-Nr.:"
        Me.LabelTransactionNumber.Name = "LabelTransactionNumber"
        Me.LabelTransactionNumber.Location = New System.Drawing.Point(20, 310)
        Me.LabelTransactionNumber.Size = New System.Drawing.Size(200, 30)
        Me.LabelTransactionNumber.Text = "Trans.-Nr.:"
        Me.txtAuthCode.Name = "txtAuthCode"
        Me.txtAuthCode.Location = New System.Drawing.Point(230, 355)
        Me.txtAuthCode.Size = New System.Drawing.Size(300, 30)
        Me.txtAuthCode.TabIndex = 5
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(20, 355)
        Me.Label1.Size = New System.Drawing.Size(200, 30)
        Me.Label1.Text = "Genehmigungs-Nr.:"
        Me.meldung.Name = "meldung"
        Me.meldung.Location = New System.Drawing.Point(20, 15)
        Me.meldung.Size = New System.Drawing.Size(760, 30)
        Me.meldung.Text = "Bitte Kartendaten eingeben"
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.szCardNmbr)
        Me.Controls.Add(Me.szBankNmbr)
        Me.Controls.Add(Me.szDate)
        Me.Controls.Add(Me.szAccountNmbr)
        Me.Controls.Add(Me.szSeqNmbr)
        Me.Controls.Add(Me.LabelCardNumber)
        Me.Controls.Add(Me.LabelCardInfo)
        Me.Controls.Add(Me.LabelBankNmbr)
        Me.Controls.Add(Me.HeadlineCreditCardInfo)
        Me.Controls.Add(Me.LabelExpireDate)
        Me.Controls.Add(Me.LabelAccountNumber)
        Me.Controls.Add(Me.LabelTransactionNumber)
        Me.Controls.Add(Me.txtAuthCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.meldung)
        Me.ClientSize = New System.Drawing.Size(800, 410)
        Me.Name = "FormPayTyp5"
        Me.Text = "Verkauf"
        Me.ResumeLayout(False)
    End Sub
End Class
