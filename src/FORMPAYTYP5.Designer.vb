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
        Me.cmdCancel.Name = "cmdCancel"
        Me.szCardNmbr.Name = "szCardNmbr"
        Me.szBankNmbr.Name = "szBankNmbr"
        Me.szDate.Name = "szDate"
        Me.szAccountNmbr.Name = "szAccountNmbr"
        Me.szSeqNmbr.Name = "szSeqNmbr"
        Me.LabelCardNumber.Name = "LabelCardNumber"
        Me.LabelCardInfo.Name = "LabelCardInfo"
        Me.LabelBankNmbr.Name = "LabelBankNmbr"
        Me.HeadlineCreditCardInfo.Name = "HeadlineCreditCardInfo"
        Me.LabelExpireDate.Name = "LabelExpireDate"
        Me.LabelAccountNumber.Name = "LabelAccountNumber"
        Me.LabelTransactionNumber.Name = "LabelTransactionNumber"
        Me.txtAuthCode.Name = "txtAuthCode"
        Me.Label1.Name = "Label1"
        Me.meldung.Name = "meldung"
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
        Me.Name = "FormPayTyp5"
        Me.ResumeLayout(False)
    End Sub
End Class
