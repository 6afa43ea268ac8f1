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
End Class
