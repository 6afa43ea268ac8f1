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

    End Class
