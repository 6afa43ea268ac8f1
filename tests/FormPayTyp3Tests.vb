''' <summary>
''' Checks the cheque dialog's OK and Cancel. Both hide it; OK sets AllOK true and keeps the typed
''' numbers, while Cancel sets it false. After Dispose, DefInstance yields a new form.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class FormPayTyp3Tests

    Private Function ShowCheque() As FormPayTyp3
        Dim TheForm As FormPayTyp3 = FormPayTyp3.DefInstance
        TheForm.Show()
        ' Lets the form finish showing before the fields are filled.
        Application.DoEvents()
        TheForm.szBankNmbr.Text = "37040044"
        TheForm.szAccountNmbr.Text = "532013000"
        TheForm.szChequeNmbr.Text = "1234567"
        Return TheForm
    End Function

    <Test>
    Public Sub OkTakesTheCheque()
        Dim TheForm As FormPayTyp3 = ShowCheque()
        TheForm.cmdOK.PerformClick()
        Assert.That(TheForm.AllOK, [Is].True)
        Assert.That(TheForm.Visible, [Is].False)
        Assert.That(TheForm.szBankNmbr.Text & "/" & TheForm.szAccountNmbr.Text & "/" & TheForm.szChequeNmbr.Text,
                    [Is].EqualTo("37040044/532013000/1234567"))
        TheForm.Dispose()
    End Sub

    <Test>
    Public Sub CancelRefusesTheChequeAndDefInstanceIsRenewed()
        Dim TheForm As FormPayTyp3 = ShowCheque()
        TheForm.cmdCancel.PerformClick()
        Assert.That(TheForm.AllOK, [Is].False)
        Assert.That(TheForm.Visible, [Is].False)
        ' Disposing is what makes DefInstance create a fresh form, so later tests start from an
        ' unused one.
        TheForm.Dispose()
        Assert.That(FormPayTyp3.DefInstance, [Is].Not.SameAs(TheForm))
    End Sub

End Class
