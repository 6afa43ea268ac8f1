Imports ZalviBex.TechServices.Database.PersistenceManager

''' <summary>
''' Checks clsMedia's payment permission defaults, its rounding to the smallest denomination, and
''' the empty account table.
''' </summary>
<TestFixture>
Public Class clsMediaTests

    ''' <summary>
    ''' Clears bAllowPayOnAccount in its constructor, so bParamAllowPayOnAccount reports false while
    ''' the deferred-payment flag stays true.
    ''' </summary>
    Private Class clsMediaNoPayOnAccount
        Inherits clsMedia
        Public Sub New()
            bAllowPayOnAccount = False
        End Sub
    End Class

    <Test>
    Public Sub PaymentParametersStartAllowedAndKeepWhatIsSet()
        Dim TheMedia As New clsMedia()
        Assert.That(TheMedia.bParamAllowPayOnAccount(New ModCntr()), [Is].True)
        Assert.That(TheMedia.bParamAllowDeferredPayment(New ModCntr()), [Is].True)
        Dim TheDerived As New clsMediaNoPayOnAccount()
        Assert.That(TheDerived.bParamAllowPayOnAccount(New ModCntr()), [Is].False)
        Assert.That(TheDerived.bParamAllowDeferredPayment(New ModCntr()), [Is].True)
    End Sub

    <Test>
    Public Sub RoundsToTheSmallestDenomination()
        Dim TheMedia As New clsMedia()
        ' Results are strings in the current culture, so the expected decimal separator is read
        ' from that culture.
        Dim szSep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Assert.That(TheMedia.RoundingForSmallestDenomination(12.37D, 0.05D), [Is].EqualTo("12" & szSep & "35"))
        ' 12.375 is 247.5 steps of 0.05 and 12.325 is 246.5 steps. Both round up, to 12.40 and
        ' 12.35, so halves round away from zero rather than to even.
        Assert.That(TheMedia.RoundingForSmallestDenomination(12.375D, 0.05D), [Is].EqualTo("12" & szSep & "40"))
        Assert.That(TheMedia.RoundingForSmallestDenomination(12.325D, 0.05D), [Is].EqualTo("12" & szSep & "35"))
    End Sub

    <Test>
    Public Sub EmptyAccountListGivesNoRows()
        Dim dtAccountValues As DataTable = New clsMedia().FillAccountValueDatagrid(New List(Of TaLoyAccount))
        Assert.That(dtAccountValues.Columns.Contains("AccountType") AndAlso dtAccountValues.Columns.Contains("AccountValue"))
        Assert.That(dtAccountValues.Rows.Count, [Is].EqualTo(0))
    End Sub

End Class
