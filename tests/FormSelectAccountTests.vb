Imports ZalviBex.TechServices.Database.PersistenceManager

''' <summary>
''' Checks the loyalty account picker bound to the DataTable from FillAccountValueDatagrid. Next
''' confirms the selected row with AllOK, Cancel leaves AllOK false, and both close and dispose the
''' form.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class FormSelectAccountTests

    Private Function ShowAccounts() As FormSelectAccount
        Dim ListOfTaLoyAccs As New List(Of TaLoyAccount) From {
            New TaLoyAccount With {.szAccountType = "Punkte", .dAccountValue = 120D},
            New TaLoyAccount With {.szAccountType = "Guthaben", .dAccountValue = 15.5D}}
        Dim TheForm As New FormSelectAccount()
        TheForm.bscAccValues.DataSource = New clsMedia().FillAccountValueDatagrid(ListOfTaLoyAccs)
        TheForm.Show()
        ' Lets the grid bind and create its rows before they are counted.
        Application.DoEvents()
        Return TheForm
    End Function

    <Test>
    Public Sub NextConfirmsTheChosenAccount()
        Dim TheForm As FormSelectAccount = ShowAccounts()
        Assert.That(TheForm.dgvAccountValues.Rows.Count, [Is].EqualTo(2))
        ' Moving the grid's current cell to the second row moves the binding source's Current with
        ' it, so after Next the chosen row is Guthaben with 15.5.
        TheForm.dgvAccountValues.CurrentCell = TheForm.dgvAccountValues.Rows(1).Cells(0)
        TheForm.cmdNext.PerformClick()
        Assert.That(TheForm.AllOK, [Is].True)
        Assert.That(TheForm.IsDisposed, [Is].True)
        Dim TheRow As DataRowView = CType(TheForm.bscAccValues.Current, DataRowView)
        Assert.That(TheRow("AccountType"), [Is].EqualTo("Guthaben"))
        Assert.That(TheRow("AccountValue"), [Is].EqualTo(15.5D))
    End Sub

    <Test>
    Public Sub CancelClosesWithoutAccount()
        Dim TheForm As FormSelectAccount = ShowAccounts()
        TheForm.cmdCancel.PerformClick()
        Assert.That(TheForm.AllOK, [Is].False)
        Assert.That(TheForm.IsDisposed, [Is].True)
    End Sub

End Class
