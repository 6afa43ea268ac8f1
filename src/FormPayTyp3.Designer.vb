Option Strict Off
Option Explicit On

Partial Public Class FormPayTyp3
    Inherits FormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdCancel As ZalviBex.GUIControls.WinButtonEx
    Public WithEvents cmdOK As ZalviBex.GUIControls.WinButtonEx
    Public WithEvents szBankNmbr As ZalviBex.GUIControls.WinTextBoxControl
    Public WithEvents szAccountNmbr As ZalviBex.GUIControls.WinTextBoxControl
    Public WithEvents szChequeNmbr As ZalviBex.GUIControls.WinTextBoxControl
    Public WithEvents HeadlineChequeInfo As System.Windows.Forms.Label
    Public WithEvents labelBankNumber As System.Windows.Forms.Label
    Public WithEvents labelAccountNumber As System.Windows.Forms.Label
    Public WithEvents labelChequeNumber As System.Windows.Forms.Label
    Public WithEvents meldung As System.Windows.Forms.Label
    'HINWEIS: Die folgende Prozedur ist für den Designer erforderlich.
    'Sie kann mit dem Designer geändert werden.
    'Nur mit dem Code-Editor bearbeiten.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPayTyp3))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New ZalviBex.GUIControls.WinButtonEx()
        Me.cmdOK = New ZalviBex.GUIControls.WinButtonEx()
        Me.szBankNmbr = New ZalviBex.GUIControls.WinTextBoxControl()
        Me.szAccountNmbr = New ZalviBex.GUIControls.WinTextBoxControl()
        Me.szChequeNmbr = New ZalviBex.GUIControls.WinTextBoxControl()
        Me.HeadlineChequeInfo = New System.Windows.Forms.Label()
        Me.labelBankNumber = New System.Windows.Forms.Label()
        Me.labelAccountNumber = New System.Windows.Forms.Label()
        Me.labelChequeNumber = New System.Windows.Forms.Label()
        Me.meldung = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.ButtonEx = CType(resources.GetObject("cmdCancel.ButtonEx"), ZalviBex.GUIControls.IButtonEx)
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(1163, 659)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(201, 182)
        Me.cmdCancel.TabIndex = 3
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.ButtonEx = CType(resources.GetObject("cmdOK.ButtonEx"), ZalviBex.GUIControls.IButtonEx)
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(1163, 391)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(201, 182)
        Me.cmdOK.TabIndex = 2
        '
        'szBankNmbr
        '
        Me.szBankNmbr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.szBankNmbr.AutoSize = False
        Me.szBankNmbr.BackColor = System.Drawing.Color.Empty
        Me.szBankNmbr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.szBankNmbr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.szBankNmbr.KeyNavigation = True
        Me.szBankNmbr.Location = New System.Drawing.Point(662, 599)
        Me.szBankNmbr.Name = "szBankNmbr"
        Me.szBankNmbr.Size = New System.Drawing.Size(207, 41)
        Me.szBankNmbr.TabIndex = 1
        Me.szBankNmbr.Text = "00000000000000"
        '
        'szAccountNmbr
        '
        Me.szAccountNmbr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.szAccountNmbr.AutoSize = False
        Me.szAccountNmbr.BackColor = System.Drawing.Color.Empty
        Me.szAccountNmbr.CausesValidation = False
        Me.szAccountNmbr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.szAccountNmbr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.szAccountNmbr.KeyNavigation = True
        Me.szAccountNmbr.Location = New System.Drawing.Point(662, 839)
        Me.szAccountNmbr.Name = "szAccountNmbr"
        Me.szAccountNmbr.Size = New System.Drawing.Size(207, 41)
        Me.szAccountNmbr.TabIndex = 2
        Me.szAccountNmbr.Text = "00000000000000"
        '
        'szChequeNmbr
        '
        Me.szChequeNmbr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.szChequeNmbr.AutoSize = False
        Me.szChequeNmbr.BackColor = System.Drawing.Color.Empty
        Me.szChequeNmbr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.szChequeNmbr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.szChequeNmbr.KeyNavigation = True
        Me.szChequeNmbr.Location = New System.Drawing.Point(662, 719)
        Me.szChequeNmbr.Name = "szChequeNmbr"
        Me.szChequeNmbr.Size = New System.Drawing.Size(207, 41)
        Me.szChequeNmbr.TabIndex = 4
        Me.szChequeNmbr.Text = "00000000000000"
        '
        'HeadlineChequeInfo
        '
        Me.HeadlineChequeInfo.AllowDrop = True
        Me.HeadlineChequeInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeadlineChequeInfo.BackColor = System.Drawing.SystemColors.Control
        Me.HeadlineChequeInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeadlineChequeInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold)
        Me.HeadlineChequeInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeadlineChequeInfo.Location = New System.Drawing.Point(574, 511)
        Me.HeadlineChequeInfo.Name = "HeadlineChequeInfo"
        Me.HeadlineChequeInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeadlineChequeInfo.Size = New System.Drawing.Size(609, 21)
        Me.HeadlineChequeInfo.TabIndex = 8
        Me.HeadlineChequeInfo.Text = "Bitte Scheck eingeben"
        Me.HeadlineChequeInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'labelBankNumber
        '
        Me.labelBankNumber.BackColor = System.Drawing.SystemColors.Control
        Me.labelBankNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelBankNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold)
        Me.labelBankNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelBankNumber.Location = New System.Drawing.Point(454, 599)
        Me.labelBankNumber.Name = "labelBankNumber"
        Me.labelBankNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelBankNumber.Size = New System.Drawing.Size(201, 41)
        Me.labelBankNumber.TabIndex = 10
        Me.labelBankNumber.Text = "Bank-Nr.:"
        Me.labelBankNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labelAccountNumber
        '
        Me.labelAccountNumber.BackColor = System.Drawing.SystemColors.Control
        Me.labelAccountNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelAccountNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold)
        Me.labelAccountNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelAccountNumber.Location = New System.Drawing.Point(342, 839)
        Me.labelAccountNumber.Name = "labelAccountNumber"
        Me.labelAccountNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelAccountNumber.Size = New System.Drawing.Size(311, 41)
        Me.labelAccountNumber.TabIndex = 12
        Me.labelAccountNumber.Text = "Konto-Nr.:"
        Me.labelAccountNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labelChequeNumber
        '
        Me.labelChequeNumber.BackColor = System.Drawing.SystemColors.Control
        Me.labelChequeNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelChequeNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold)
        Me.labelChequeNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelChequeNumber.Location = New System.Drawing.Point(374, 719)
        Me.labelChequeNumber.Name = "labelChequeNumber"
        Me.labelChequeNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelChequeNumber.Size = New System.Drawing.Size(279, 41)
        Me.labelChequeNumber.TabIndex = 11
        Me.labelChequeNumber.Text = "Cheque-Nr.:"
        Me.labelChequeNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'meldung
        '
        Me.meldung.AllowDrop = True
        Me.meldung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.meldung.BackColor = System.Drawing.SystemColors.Control
        Me.meldung.Cursor = System.Windows.Forms.Cursors.Default
        Me.meldung.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold)
        Me.meldung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.meldung.Location = New System.Drawing.Point(254, 23)
        Me.meldung.Name = "meldung"
        Me.meldung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.meldung.Size = New System.Drawing.Size(1089, 61)
        Me.meldung.TabIndex = 9
        Me.meldung.Text = "Bitte Scheck eingeben"
        Me.meldung.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FormPayTyp3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScroll = False
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(1570, 1032)
        Me.Controls.Add(Me.szBankNmbr)
        Me.Controls.Add(Me.szAccountNmbr)
        Me.Controls.Add(Me.szChequeNmbr)
        Me.Controls.Add(Me.HeadlineChequeInfo)
        Me.Controls.Add(Me.labelBankNumber)
        Me.Controls.Add(Me.labelAccountNumber)
        Me.Controls.Add(Me.labelChequeNumber)
        Me.Controls.Add(Me.meldung)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "FormPayTyp3"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verkauf"
        Me.ResumeLayout(False)

    End Sub

End Class
