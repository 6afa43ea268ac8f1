' Stand-in for the POS: the base form of every dialog, with the POS's log and card scanner timer.
Namespace ZalviBex.Pos

    Public Class FormBase
        Inherits Form

        Public Const LogLevelToFile As Integer = 1
        Public Const LogLevelVerbose As Integer = 2

        Public AllOK As Boolean
        Public e As New System.ComponentModel.CancelEventArgs()
        Public lastScanData As String
        Public lastScanTime As TimeSpan
        Public lastScanTimeValue As Double

        Private WithEvents m_WatchScanner As New Timer() With {.Interval = 100}

        Public Sub New()
            AllOK = True
        End Sub

        Protected Overridable Function getLocationString(ByRef actMethode As String) As String
            Return actMethode
        End Function

        Public Sub DebugOutput(ByVal szText As String)
            Console.WriteLine("DEBUG " & szText)
        End Sub

        Public Sub LogText(ByVal lLevel As Integer, ByVal szText As String)
            Console.WriteLine("LOG" & lLevel & " " & szText)
        End Sub

        Public Sub OtherBusinessLoggen(ByVal szText As String)
            Console.WriteLine("BUSINESS " & szText)
        End Sub

        Public Sub SetFormVisible(ByVal bVisible As Boolean)
            Me.Visible = bVisible
        End Sub

        Private Sub FormBase_VisibleChanged(ByVal sender As Object, ByVal eventArgs As EventArgs) Handles Me.VisibleChanged
            m_WatchScanner.Enabled = Me.Visible
        End Sub

        Private Sub m_WatchScanner_Tick(ByVal sender As Object, ByVal eventArgs As EventArgs) Handles m_WatchScanner.Tick
            WatchScanner_Tick(sender, eventArgs)
        End Sub

        Protected Overridable Sub WatchScanner_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        End Sub

    End Class

End Namespace
