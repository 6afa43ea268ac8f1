Partial Class FormSelectAccount
    Inherits FormBase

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

    Public WithEvents cmdCancel As ZalviBex.GUIControls.WinButtonEx
    Public WithEvents cmdNext As ZalviBex.GUIControls.WinButtonEx
    Public WithEvents dgvAccountValues As System.Windows.Forms.DataGridView
    Friend WithEvents AccountType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Public WithEvents bscAccValues As System.Windows.Forms.BindingSource
    Public WithEvents lblTitle As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdCancel = New ZalviBex.GUIControls.WinButtonEx()
        Me.cmdNext = New ZalviBex.GUIControls.WinButtonEx()
        Me.dgvAccountValues = New System.Windows.Forms.DataGridView()
        Me.AccountType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.bscAccValues = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblTitle = New System.Windows.Forms.Label()
        CType(Me.dgvAccountValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bscAccValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(20, 15)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(560, 30)
        Me.lblTitle.Text = "Bitte Konto auswählen"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AccountType
        '
        Me.AccountType.DataPropertyName = "AccountType"
        Me.AccountType.HeaderText = "Kontoart"
        Me.AccountType.Name = "AccountType"
        Me.AccountType.Width = 250
        '
        'AccountValue
        '
        Me.AccountValue.DataPropertyName = "AccountValue"
        Me.AccountValue.HeaderText = "Wert"
        Me.AccountValue.Name = "AccountValue"
        Me.AccountValue.Width = 150
        '
        'dgvAccountValues
        '
        Me.dgvAccountValues.AllowUserToAddRows = False
        Me.dgvAccountValues.AllowUserToDeleteRows = False
        Me.dgvAccountValues.AutoGenerateColumns = False
        Me.dgvAccountValues.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AccountType, Me.AccountValue})
        Me.dgvAccountValues.DataSource = Me.bscAccValues
        Me.dgvAccountValues.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAccountValues.MultiSelect = False
        Me.dgvAccountValues.Name = "dgvAccountValues"
        Me.dgvAccountValues.ReadOnly = True
        Me.dgvAccountValues.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAccountValues.TabIndex = 0
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.dgvAccountValues)
        Me.pnlGrid.Location = New System.Drawing.Point(20, 60)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(440, 300)
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(480, 60)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(100, 60)
        Me.cmdNext.TabIndex = 1
        Me.cmdNext.Text = "Weiter"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(480, 300)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 60)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Abbruch"
        '
        'FormSelectAccount
        '
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(600, 380)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdCancel)
        Me.Name = "FormSelectAccount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verkauf"
        CType(Me.dgvAccountValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bscAccValues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrid.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
