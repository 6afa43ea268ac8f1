' Plays the POS's part around each dialog: shows it and prints what the POS reads back.
Imports ZalviBex.TechServices.Database.PersistenceManager

Module Program

    ''' <summary>
    ''' Returns the process exit code. It is 0 once a dialog has run and its results are printed,
    ''' and 2 from Usage when the command is unknown or lacks arguments.
    ''' </summary>
    Function Main(ByVal args As String()) As Integer
        ' With no arguments the empty string matches no case, so Case Else prints the usage.
        Select Case If(args.Length > 0, args(0), "")
            Case "cheque"
                ' ShowDialog blocks until the dialog closes. A modal form is hidden rather than
                ' disposed on close, so its fields can still be read below.
                Dim TheForm As FormPayTyp3 = FormPayTyp3.DefInstance
                TheForm.ShowDialog()
                Console.WriteLine("AllOK: " & TheForm.AllOK)
                Console.WriteLine("Bank: " & TheForm.szBankNmbr.Text)
                Console.WriteLine("Account: " & TheForm.szAccountNmbr.Text)
                Console.WriteLine("Cheque: " & TheForm.szChequeNmbr.Text)
            Case "card"
                ' Needs the command plus three track strings, so fewer than four arguments give
                ' the usage.
                If args.Length < 4 Then Return Usage()
                ' Sets the global swipe buffer before the dialog opens, as the card reader would.
                ' The three tracks are joined with no separator, so track 1 runs straight into
                ' track 2.
                MagCardData = args(1) & args(2) & args(3)
                Dim TheForm As FormPayTyp4 = FormPayTyp4.DefInstance
                TheForm.ShowDialog()
                Console.WriteLine("AllOK: " & TheForm.AllOK)
                Console.WriteLine("lastScanData: " & TheForm.lastScanData)
                ' Parses the same tracks separately from the dialog: fillTracks fills the m_
                ' fields and reports success, and CheckCard then runs on the card number it
                ' extracted.
                Dim TheCard As New clsCreditCard()
                Console.WriteLine("fillTracks: " & TheCard.fillTracks(args(1), args(2), args(3)))
                Console.WriteLine("Card: " & TheCard.m_CardNmbr)
                Console.WriteLine("Name: " & TheCard.m_UserName)
                Console.WriteLine("Valid to: " & TheCard.m_Valid_to)
                Console.WriteLine("Bank: " & TheCard.m_BankNmbr)
                Console.WriteLine("Account: " & TheCard.m_AccountNmbr)
                Console.WriteLine("CheckCard: " & TheCard.CheckCard(TheCard.m_CardNmbr))
            Case "manual"
                Dim TheForm As FormPayTyp5 = FormPayTyp5.DefInstance
                TheForm.ShowDialog()
                Console.WriteLine("Card: " & TheForm.szCardNmbr.Text)
                Console.WriteLine("Bank: " & TheForm.szBankNmbr.Text)
                Console.WriteLine("Account: " & TheForm.szAccountNmbr.Text)
                Console.WriteLine("Valid to: " & TheForm.szDate.Text)
                Console.WriteLine("Sequence: " & TheForm.szSeqNmbr.Text)
            Case "ewallet"
                If args.Length < 4 Then Return Usage()
                ' The content, amount and transaction ID are set before ShowDialog, so the dialog
                ' opens already filled.
                Dim TheForm As New FormPayTyp16()
                TheForm.ShowBarcode(args(1))
                TheForm.ShowAmount(args(2))
                TheForm.ShowTxID(args(3))
                TheForm.ShowDialog()
                Console.WriteLine("CancelWasPressed: " & TheForm.CancelWasPressed)
            Case "account"
                Dim ListOfTaLoyAccs As New List(Of TaLoyAccount)
                ' Each argument after the command is TYPE=VALUE, and one without '=' has no
                ' szParts(1) and throws. The value is parsed with the invariant culture, so 15.5
                ' needs a point even on a comma-decimal machine.
                For Each szArg As String In args.Skip(1)
                    Dim szParts As String() = szArg.Split("="c)
                    ListOfTaLoyAccs.Add(New TaLoyAccount With {.szAccountType = szParts(0),
                        .dAccountValue = Decimal.Parse(szParts(1), Globalization.CultureInfo.InvariantCulture)})
                Next
                Dim TheForm As New FormSelectAccount()
                ' The DataTable built from the list becomes the binding source's data, which the
                ' dialog's grid shows.
                TheForm.bscAccValues.DataSource = New clsMedia().FillAccountValueDatagrid(ListOfTaLoyAccs)
                TheForm.ShowDialog()
                Console.WriteLine("AllOK: " & TheForm.AllOK)
                ' Current is the row selected when the dialog closed, or Nothing when the list was
                ' empty.
                Dim TheRow As DataRowView = TheForm.bscAccValues.Current
                If TheRow IsNot Nothing Then Console.WriteLine("Account: " & TheRow("AccountType") & " " & TheRow("AccountValue"))
            Case Else
                Return Usage()
        End Select
        Return 0
    End Function

    Private Function Usage() As Integer
        Console.WriteLine("usage: cheque | card TRACK1 TRACK2 TRACK3 | manual | ewallet CONTENT AMOUNT TXID | account TYPE=VALUE ...")
        Return 2
    End Function

End Module
