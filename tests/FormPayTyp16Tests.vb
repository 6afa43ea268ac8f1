''' <summary>
''' Checks the e-wallet dialog: the QR image, amount and transaction ID it shows, the log line for a
''' zero amount, and its Cancel path. The STA apartment is set because Windows Forms controls need a
''' single-threaded apartment.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class FormPayTyp16Tests

    <Test>
    Public Sub ShowsQrCodeAmountAndTxID()
        Using TheForm As New FormPayTyp16()
            TheForm.Show()
            TheForm.ShowBarcode("ewallet://pay?tx=4711&amount=12.50")
            TheForm.ShowAmount("12.50")
            TheForm.ShowTxID("TX-4711")
            ' Decoding the picture with ZXing proves the image round-trips to the exact content
            ' string.
            Dim TheResult As ZXing.Result = New ZXing.BarcodeReader().Decode(CType(TheForm.pbBarcode.Image, Bitmap))
            Assert.That(TheResult.Text, [Is].EqualTo("ewallet://pay?tx=4711&amount=12.50"))
            Assert.That(TheForm.lblAmountValue.Text, [Is].EqualTo("12.50"))
            Assert.That(TheForm.lblTxIDValue.Text, [Is].EqualTo("TX-4711"))
        End Using
    End Sub

    <Test>
    Public Sub ZeroAmountIsLogged()
        Dim TheOut As IO.TextWriter = Console.Out
        Dim TheLog As New IO.StringWriter()
        Using TheForm As New FormPayTyp16()
            ' Console.Out is swapped only around the call and restored in Finally, so a failure
            ' does not leave later output captured.
            Console.SetOut(TheLog)
            Try
                TheForm.ShowAmount("0")
            Finally
                Console.SetOut(TheOut)
            End Try
        End Using
        Assert.That(TheLog.ToString(), Does.Contain("Amount less than 0."))
    End Sub

    <Test>
    Public Sub CancelIsReportedAndClosesTheForm()
        Dim TheForm As New FormPayTyp16()
        TheForm.Show()
        Assert.That(TheForm.cmdCancel.Visible, [Is].False)
        Assert.That(TheForm.CancelWasPressed, [Is].False)
        ' The button starts hidden, and PerformClick does nothing on a control that cannot be
        ' selected, so the button is shown first.
        TheForm.cmdCancel.Show()
        TheForm.cmdCancel.PerformClick()
        Assert.That(TheForm.CancelWasPressed, [Is].True)
        Assert.That(TheForm.IsDisposed, [Is].True)
    End Sub

End Class
