''' <summary>
''' Checks how the card-swipe dialog polls the global buffer MagCardData. With a scanner, the buffer
''' is consumed into lastScanData and the dialog ends with AllOK. With g_bnoScanner set, the buffer
''' stays untouched until Cancel.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class FormPayTyp4Tests

    Private Const CARD_DATA As String = "%B4111111111111111^MUSTERMANN/HANS^2812101?;4111111111111111=2812101?"

    ''' <summary>
    ''' Pumps messages so the base form's 100 ms timer can fire, for at most three seconds or until
    ''' the form hides.
    ''' </summary>
    Private Sub WaitWhileVisible(ByVal TheForm As Form)
        Dim dtEnd As DateTime = Now.AddSeconds(3)
        While TheForm.Visible AndAlso Now < dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' The reader globals are shared module state, so they are reset after each test.
    ''' </summary>
    <TearDown>
    Public Sub ResetReader()
        g_bnoScanner = False
        MagCardData = ""
    End Sub

    <Test>
    Public Sub SwipedCardIsReadAndEndsTheDialog()
        Dim TheForm As FormPayTyp4 = FormPayTyp4.DefInstance
        MagCardData = CARD_DATA
        TheForm.Show()
        WaitWhileVisible(TheForm)
        Assert.That(TheForm.lastScanData, [Is].EqualTo(CARD_DATA))
        Assert.That(MagCardData, [Is].EqualTo(""))
        Assert.That(TheForm.AllOK, [Is].True)
        Assert.That(TheForm.Visible, [Is].False)
        TheForm.Dispose()
    End Sub

    <Test>
    Public Sub WithoutScannerTheCardStaysUnreadAndCancelRefuses()
        Dim TheForm As FormPayTyp4 = FormPayTyp4.DefInstance
        g_bnoScanner = True
        MagCardData = CARD_DATA
        TheForm.Show()
        ' Half a second gives the timer about five ticks, during which it must leave the buffer
        ' alone.
        Dim dtEnd As DateTime = Now.AddMilliseconds(500)
        While Now < dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.That(MagCardData, [Is].EqualTo(CARD_DATA))
        Assert.That(TheForm.Visible, [Is].True)
        TheForm.cmdCancel.PerformClick()
        Assert.That(TheForm.AllOK, [Is].False)
        Assert.That(TheForm.Visible, [Is].False)
        TheForm.Dispose()
    End Sub

End Class
