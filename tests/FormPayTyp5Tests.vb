''' <summary>
''' Checks the manual card entry dialog. OK hides it without voiding the receipt, and Cancel voids
''' it through CancelBon. The top-level controls must fit the client area without overlapping, and
''' the location template must have its placeholders filled.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class FormPayTyp5Tests

    ''' <summary>
    ''' Exists only to expose the protected getLocationString.
    ''' </summary>
    Private Class FormPayTyp5Location
        Inherits FormPayTyp5
        Public Function LocationString(ByVal szMethod As String) As String
            Return getLocationString(szMethod)
        End Function
    End Class

    ''' <summary>
    ''' Returns what the click wrote to the console; a receipt void shows up as the word CancelBon
    ''' in that output.
    ''' </summary>
    Private Function ClickAndLog(ByVal TheButton As Button) As String
        Dim TheOut As IO.TextWriter = Console.Out
        Dim TheLog As New IO.StringWriter()
        Console.SetOut(TheLog)
        Try
            TheButton.PerformClick()
        Finally
            Console.SetOut(TheOut)
        End Try
        Return TheLog.ToString()
    End Function

    <Test>
    Public Sub OkHidesAndCancelVoidsTheReceipt()
        Dim TheForm As FormPayTyp5 = FormPayTyp5.DefInstance
        TheForm.Show()
        Assert.That(ClickAndLog(TheForm.cmdOK), Does.Not.Contain("CancelBon"))
        Assert.That(TheForm.Visible, [Is].False)
        TheForm.Show()
        Assert.That(ClickAndLog(TheForm.cmdCancel), Does.Contain("CancelBon"))
        Assert.That(TheForm.Visible, [Is].False)
        TheForm.Dispose()
    End Sub

    <Test>
    Public Sub ControlsDoNotOverlap()
        Dim TheForm As New FormPayTyp5()
        ' Only direct children of the form are checked, and each pair is tested in both orders.
        For Each TheControl As Control In TheForm.Controls
            Assert.That(TheForm.ClientRectangle.Contains(TheControl.Bounds), TheControl.Name)
            For Each TheOther As Control In TheForm.Controls
                If TheOther IsNot TheControl Then
                    Assert.That(TheControl.Bounds.IntersectsWith(TheOther.Bounds), [Is].False, TheControl.Name & " " & TheOther.Name)
                End If
            Next
        Next
        TheForm.Dispose()
    End Sub

    <Test>
    Public Sub LocationStringFillsTheTemplate()
        ' With the template #language/#method/#user, language de, method PAY and person 17, the
        ' result is de/PAY/17. These shared settings are not reset afterwards.
        XCONFIG.HOTEL_TASK_INPUT = "#language/#method/#user"
        FctTranslate.language = "de"
        cnst.XPersNmbr = 17
        Using TheForm As New FormPayTyp5Location()
            Assert.That(TheForm.LocationString("PAY"), [Is].EqualTo("de/PAY/17"))
        End Using
    End Sub

End Class
