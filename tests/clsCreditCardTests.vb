''' <summary>
''' Checks the magnetic track parsing and the Luhn check of clsCreditCard. fillTracks takes the card
''' number from track 2, else track 1, else track 3. It fails on tracks missing their start
''' sentinel, the '=' separator or the end sentinel.
''' </summary>
<TestFixture>
Public Class clsCreditCardTests

    Private Const TRACK1 As String = "%B4111111111111111^MUSTERMANN/HANS^2812101123456789?"
    Private Const TRACK2 As String = ";4111111111111111=28121011234567890?"
    Private Const TRACK3 As String = ";016720012345678901=2809782100005002601303123456000000028121123456789==0123456?"

    <Test>
    Public Sub FillTracksGivesTheCardSummary()
        Dim TheCard As New clsCreditCard()
        Assert.That(TheCard.fillTracks(TRACK1, TRACK2, TRACK3), [Is].True)
        Assert.That(TheCard.m_CardNmbr, [Is].EqualTo("4111111111111111"))
        Assert.That(TheCard.m_UserName, [Is].EqualTo("MUSTERMANN/HANS"))
        ' The expiry is the four digits right after track 1's second caret, 2812.
        Assert.That(TheCard.m_Valid_to, [Is].EqualTo("2812"))
        ' Bank 72001 and account 234567890 both occur within track 3's number 6720012345678901, as
        ' digits 2 to 6 and 7 to 15.
        Assert.That(TheCard.m_BankNmbr, [Is].EqualTo("72001"))
        Assert.That(TheCard.m_AccountNmbr, [Is].EqualTo("234567890"))
    End Sub

    <Test>
    Public Sub CardNumberFallsBackToTrack1ThenTrack3()
        Dim TheCard As New clsCreditCard()
        Assert.That(TheCard.fillTracks("%B5500000000000004^DOE/JANE^2701101?", "", TRACK3), [Is].True)
        Assert.That(TheCard.m_CardNmbr & " " & TheCard.m_Valid_to, [Is].EqualTo("5500000000000004 2701"))
        ' The second call on the same object replaces the card number and expiry from the first.
        Assert.That(TheCard.fillTracks("", "", TRACK3), [Is].True)
        Assert.That(TheCard.m_CardNmbr & " " & TheCard.m_Valid_to, [Is].EqualTo("6720012345678901 2812"))
    End Sub

    <Test>
    Public Sub Track2CountryCodeOnlyForPan59()
        Dim TheCard As New clsCreditCard()
        ' A number starting with 59 carries three digits (276 here) between '=' and the expiry.
        ' These are skipped, so 2812 is read.
        Assert.That(TheCard.fillTracks("", ";5912345678901234=2762812101?", ""), [Is].True)
        Assert.That(TheCard.m_Valid_to, [Is].EqualTo("2812"))
    End Sub

    <Test>
    Public Sub BrokenOrMissingTracksFail()
        Dim TheCard As New clsCreditCard()
        Assert.That(TheCard.fillTracks(TRACK1.Substring(1), TRACK2, TRACK3), [Is].False)
        Assert.That(TheCard.fillTracks(TRACK1, TRACK2.Replace("=", ""), ""), [Is].False)
        Assert.That(TheCard.fillTracks(TRACK1, TRACK2.TrimEnd("?"c), ""), [Is].False)
        Assert.That(TheCard.fillTracks("", "", TRACK3.Replace("==", "=")), [Is].False)
        Assert.That(TheCard.fillTracks("", "", ""), [Is].False)
        ' A track 3 starting with ;02 is accepted with nothing else in it.
        Assert.That(TheCard.fillTracks("", "", ";02ANYTHING?"), [Is].True)
    End Sub

    <Test>
    Public Sub CheckCardTestsTheLuhnDigit()
        Dim TheCard As New clsCreditCard()
        Assert.That(TheCard.CheckCard("4111111111111111"), [Is].True)
        ' In this Luhn example, doubling every second digit from the right and summing digit by
        ' digit gives 70, a multiple of 10.
        Assert.That(TheCard.CheckCard("79927398713"), [Is].True)
        Assert.That(TheCard.CheckCard("4111111111111121"), [Is].False)
        Assert.That(TheCard.CheckCard("4111-1111111111"), [Is].False)
        Assert.That(TheCard.CheckCard(""), [Is].False)
        Assert.That(TheCard.CheckCard(Nothing), [Is].False)
    End Sub

End Class
