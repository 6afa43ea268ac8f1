Imports System.ComponentModel

'--------------------------------------
'Barcode-Library zxing.dll einbinden
Imports ZXing
Imports ZXing.Common
'--------------------------------------

'=======================================================
Partial Public Class FormPayTyp16
    Inherits ZalviBex.Pos.FormBase
    Private mbCancel As Boolean
    '------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Exiting()
        ' Closing operation is generally aborted with e.Cancel set to true.
        ' Check standard ZalviBex Pos closing condition against value off e.Cancel.  
    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------------
    Public Overridable Sub ShowBarcode(TheszContent As String)
        Dim BarcodeImage As Drawing.Image

        '------------------------------------------------------------------------------------------------------------------------------------------------
        'Variante mit zxing.dll
        Dim writer As New BarcodeWriter
        ' The format has to be set before Write is called; the content string is then encoded as a
        ' QR code image.
        writer.Format = BarcodeFormat.QR_CODE
        BarcodeImage = writer.Write(TheszContent)

        Dim OldImage As Drawing.Image = pbBarcode.Image
        pbBarcode.Image = BarcodeImage
        If OldImage IsNot Nothing Then OldImage.Dispose()

        ' Show makes the picture box visible even if it was hidden before the first call.
        pbBarcode.Show()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------
    Public Overridable Sub ShowAmount(TheszAmount As String)

        ' The text is shown exactly as passed and before any check, so the displayed amount is
        ' never reformatted.
        lblAmountValue.Text = TheszAmount
        lblAmountValue.Show()

        If Not Convert.ToDouble(TheszAmount) > 0 Then
            LogText(LogLevelVerbose, "Amount less than 0.")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The transaction id is displayed unchanged; no format or empty check is applied.
    ''' </summary>
    Public Overridable Sub ShowTxID(TheszTxID As String)
        lblTxIDValue.Text = TheszTxID
        lblTxIDValue.Show()
    End Sub

    Public Overridable Shadows ReadOnly Property CancelWasPressed() As Boolean
        Get
            Return mbCancel
        End Get
    End Property
    '------------------------------------------------------------------------------------------------------------------------------------------------
    'Anbindung des Abbruch-Buttons an das Close-Event
    Protected Overridable Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' The flag is set before the overridable hook runs, so an override can rely on it.
        mbCancel = True
        ' cmdCancelClick closes the form; derived forms override it to act on the cancel.
        Call cmdCancelClick(sender, e) 'aufrufen des eigentlichen Cancel-Events
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------
    'Standard Abbruch-Button-Click Event ist an das From-CLose gebunden
    Protected Overridable Sub cmdCancelClick(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overridable Sub FormPayTyp16_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Leave
        ' Last Event which will be called in various situations.
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overridable Sub FormPayTyp16_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Workaround: 
        ' Attention: If Button cmdCancel is place on this form it will produce an error when pay cash at the start of the transaction
        ' Issue: If thecancelbutton is visible an erroe will occur when pressing pay cassh button after newly starting a transacation
        ' Cause: We do not know what is the reason
        cmdCancel.Visible = False
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------
    Private Function FilterCheck(ByRef szCancelZusatz As String) As String
        Return Nothing
    End Function
End Class
