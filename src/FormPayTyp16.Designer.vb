<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPayTyp16
    Inherits ZalviBex.Pos.FormBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

        Public WithEvents pbBarcode As System.Windows.Forms.PictureBox
        Public WithEvents lblAmount As System.Windows.Forms.Label
        Public WithEvents lblAmountValue As System.Windows.Forms.Label
        Public WithEvents cmdCancel As ZalviBex.GUIControls.WinButtonEx
        Public WithEvents lblTxID As System.Windows.Forms.Label
        Public WithEvents lblTxIDValue As System.Windows.Forms.Label
        Public WithEvents lblStatus As System.Windows.Forms.Label
        Public WithEvents lblStatusValue As System.Windows.Forms.Label
        Public WithEvents lblStatusCounter As System.Windows.Forms.Label
        Public WithEvents HeadlineEWalletInfo As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pbBarcode = New System.Windows.Forms.PictureBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.lblAmountValue = New System.Windows.Forms.Label()
        Me.cmdCancel = New ZalviBex.GUIControls.WinButtonEx()
        Me.lblTxID = New System.Windows.Forms.Label()
        Me.lblTxIDValue = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblStatusValue = New System.Windows.Forms.Label()
        Me.lblStatusCounter = New System.Windows.Forms.Label()
        Me.HeadlineEWalletInfo = New System.Windows.Forms.Label()
        CType(Me.pbBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeadlineEWalletInfo
        '
        Me.HeadlineEWalletInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold)
        Me.HeadlineEWalletInfo.Location = New System.Drawing.Point(20, 15)
        Me.HeadlineEWalletInfo.Name = "HeadlineEWalletInfo"
        Me.HeadlineEWalletInfo.Size = New System.Drawing.Size(760, 30)
        Me.HeadlineEWalletInfo.Text = "Bitte QR-Code mit der E-Wallet-App scannen"
        Me.HeadlineEWalletInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pbBarcode
        '
        Me.pbBarcode.BackColor = System.Drawing.Color.White
        Me.pbBarcode.Location = New System.Drawing.Point(20, 60)
        Me.pbBarcode.Name = "pbBarcode"
        Me.pbBarcode.Size = New System.Drawing.Size(400, 400)
        Me.pbBarcode.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbBarcode.TabStop = False
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(440, 60)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(140, 25)
        Me.lblAmount.Text = "Betrag:"
        '
        'lblAmountValue
        '
        Me.lblAmountValue.Location = New System.Drawing.Point(590, 60)
        Me.lblAmountValue.Name = "lblAmountValue"
        Me.lblAmountValue.Size = New System.Drawing.Size(190, 25)
        '
        'lblTxID
        '
        Me.lblTxID.Location = New System.Drawing.Point(440, 95)
        Me.lblTxID.Name = "lblTxID"
        Me.lblTxID.Size = New System.Drawing.Size(140, 25)
        Me.lblTxID.Text = "Trans.-Nr.:"
        '
        'lblTxIDValue
        '
        Me.lblTxIDValue.Location = New System.Drawing.Point(590, 95)
        Me.lblTxIDValue.Name = "lblTxIDValue"
        Me.lblTxIDValue.Size = New System.Drawing.Size(190, 25)
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(440, 130)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(140, 25)
        Me.lblStatus.Text = "Status:"
        '
        'lblStatusValue
        '
        Me.lblStatusValue.Location = New System.Drawing.Point(590, 130)
        Me.lblStatusValue.Name = "lblStatusValue"
        Me.lblStatusValue.Size = New System.Drawing.Size(190, 25)
        '
        'lblStatusCounter
        '
        Me.lblStatusCounter.Location = New System.Drawing.Point(590, 165)
        Me.lblStatusCounter.Name = "lblStatusCounter"
        Me.lblStatusCounter.Size = New System.Drawing.Size(190, 25)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(620, 380)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(160, 80)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "Abbruch"
        '
        'FormPayTyp16
        '
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(800, 480)
        Me.Controls.Add(Me.HeadlineEWalletInfo)
        Me.Controls.Add(Me.pbBarcode)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.lblAmountValue)
        Me.Controls.Add(Me.lblTxID)
        Me.Controls.Add(Me.lblTxIDValue)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblStatusValue)
        Me.Controls.Add(Me.lblStatusCounter)
        Me.Controls.Add(Me.cmdCancel)
        Me.Name = "FormPayTyp16"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verkauf"
        CType(Me.pbBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    End Class
