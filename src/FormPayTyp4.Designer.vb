Option Strict Off
Option Explicit On

Partial Public Class FormPayTyp4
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
	Public WithEvents meldung As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents HeadlineChequeInfo As System.Windows.Forms.Label
    'HINWEIS: Die folgende Prozedur ist für den Designer erforderlich.
    'Sie kann mit dem Designer geändert werden.
    'Nur mit dem Code-Editor bearbeiten.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPayTyp4))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New ZalviBex.GUIControls.WinButtonEx
        Me.meldung = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.HeadlineChequeInfo = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.ButtonEx = CType(resources.GetObject("cmdCancel.ButtonEx"), ZalviBex.GUIControls.IButtonEx)
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(1178, 674)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(192, 227)
        Me.cmdCancel.TabIndex = 3
        '
        'meldung
        '
        Me.meldung.AllowDrop = True
        Me.meldung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.meldung.AutoEllipsis = True
        Me.meldung.BackColor = System.Drawing.SystemColors.Control
        Me.meldung.Cursor = System.Windows.Forms.Cursors.Default
        Me.meldung.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.meldung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.meldung.Location = New System.Drawing.Point(255, 22)
        Me.meldung.Name = "meldung"
        Me.meldung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.meldung.Size = New System.Drawing.Size(1085, 49)
        Me.meldung.TabIndex = 8
        Me.meldung.Text = "Bitte Karte einfädeln"
        Me.meldung.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AllowDrop = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(499, 383)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(581, 186)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "(Bitte Kreditkarte einfädlen und warten bis Sie aufgefordert werden, den PIN Cod" & _
            "e einzugeben)"
        '
        'HeadlineChequeInfo
        '
        Me.HeadlineChequeInfo.AllowDrop = True
        Me.HeadlineChequeInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.HeadlineChequeInfo.BackColor = System.Drawing.SystemColors.Control
        Me.HeadlineChequeInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeadlineChequeInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.HeadlineChequeInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeadlineChequeInfo.Location = New System.Drawing.Point(1, 734)
        Me.HeadlineChequeInfo.Name = "HeadlineChequeInfo"
        Me.HeadlineChequeInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeadlineChequeInfo.Size = New System.Drawing.Size(481, 167)
        Me.HeadlineChequeInfo.TabIndex = 10
        Me.HeadlineChequeInfo.Text = "Noe"
        Me.HeadlineChequeInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FormPayTyp4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScroll = False
        Me.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(1570, 1032)
        Me.Controls.Add(Me.meldung)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.HeadlineChequeInfo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(186, 111)
        Me.Name = "FormPayTyp4"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verkauf"
        Me.ResumeLayout(False)

    End Sub
End Class
