Imports ZalviBex.Enterprise.Loyalty.Web.Services.CoreAPI

Partial Public Class FormSelectAccount
    Inherits FormBase

    Private adh_Rectype As UtilAllPosModuls.adhTypeRect
    Public myLoyaltyClient As TPLoyaltyCoreAPIClient

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    '-------------------------------------------------------------------------------------
    Private Sub Exiting()
        ' Closing operation is generally aborted with e.Cancel set to true.
        ' Check standard ZalviBex Pos closing condition against value off e.Cancel.  
    End Sub
    '-------------------------------------------------------------------------------------
    Protected Overridable Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click

        ' The same marker line is written again after Close, so the log brackets the close.
        LogText(LogLevelToFile, "CMD CANCEL ClICK***********************")
        Call OtherBusinessLoggen("Close Button clicked!")

        ' Cancel leaves AllOK False, so a caller reading it after the form closes sees the dialog
        ' as not confirmed.
        AllOK = False  ' Default is true.
        Exiting()

        ' The form closes only when e.Cancel is not set; otherwise it stays open, but AllOK is
        ' already False.
        If Not e.Cancel Then
            ' Leave Form.
            Me.Close()
            LogText(LogLevelToFile, "CMD CANCEL ClICK***********************")

        Else
            ' Nothing to do. Form stays open and active.
        End If

        ' This is logged on both branches, after Close has been requested where it applies.
        Call OtherBusinessLoggen("Abbruch-Event soll ausgeführt werden.")

    End Sub

    '--------------------------------------------------------------------------------
        Protected Overridable Sub cmdOK_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdNext.Click
            ' The caller reads the chosen account at bscAccValues.Current.
            AllOK = True
            Me.Close()
        End Sub
    '----------------------------------------------------------------
        Protected Overridable Sub FormDiscount_Closed(eventSender As System.Object, eventArgs As System.EventArgs)
            ' Note: The event Closed occurs after the Leave Event.
        End Sub
    '--------------------------------------------------------------
        Protected Overridable Function getLocationString(ByRef actMethode As String) As String
            Return Nothing
        End Function
    '--------------------------------------------------------------

End Class
