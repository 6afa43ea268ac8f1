' Shows a dialog that is confirmed either by a magnetic card swipe or by Enter, and keeps one
' shared instance of it. The base class's WatchScanner_Tick is overridden to pick up swipe data
' from the global members and then confirm the form. Every exit goes through the numeric
' FormPayTyp4_KeyPress overload, which sets AllOK and hides the form. There is no OK button, so a
' card swipe or the Enter key is needed to confirm.
Option Strict Off
Option Explicit On

Partial Public Class FormPayTyp4
    Inherits FormBase
    Private Shared m_vb6FormDefInstance As FormPayTyp4
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As FormPayTyp4
        Get
            ' A form that is missing or already disposed is rebuilt here, so callers never get
            ' back a disposed instance.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FormPayTyp4
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FormPayTyp4)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Protected Overridable Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        FormPayTyp4_KeyPress(Keys.Escape)
    End Sub

    Protected Overridable Sub FormPayTyp4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        FormPayTyp4_KeyPress(KeyAscii)
    End Sub

    Protected Overridable Sub FormPayTyp4_KeyPress(ByVal KeyAscii As Short)
        Select Case KeyAscii
            Case Keys.Escape
                AllOK = False
                SetFormVisible(False)
            ' Code 0 comes from a card swipe and counts as a confirmation, the same as Enter.
            Case 0, Keys.Return
                AllOK = True
                SetFormVisible(False)
        End Select
    End Sub

    Protected Overridable Sub FormPayTyp4_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.Icon = My.Resources.appicon.ToIcon

        DebugOutput(getLocationString(g_vbNullString))
    End Sub

    Protected Overridable Sub FormPayTyp4_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        On Error Resume Next
    End Sub

    Protected Overrides Sub WatchScanner_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Swipes are only handled while the scanner is enabled, and only when card data is
        ' waiting.
        If Not myGlobalMembers.g_bnoScanner Then
            If myGlobalMembers.MagCardData <> "" Then
                lastScanData = myGlobalMembers.MagCardData
                ' lastScanTimeValue holds the time as seconds since midnight, so a swipe at
                ' 14:30:05 gives 52205.
                lastScanTime = Now.TimeOfDay
                Me.lastScanTimeValue = lastScanTime.TotalSeconds
                ' The global is cleared so that the next tick does not handle the same swipe
                ' again.
                myGlobalMembers.MagCardData = ""

                ' Lets pending window messages run before the form is hidden.
                Application.DoEvents()

                FormPayTyp4_KeyPress(0)
            End If
        End If
    End Sub

    '##ModelId=3CCB5B920065
    Protected Overridable Function getLocationString(ByRef actMethode As String) As String
        Return MyBase.getLocationString("FormPayTyp4" & "." & actMethode)
    End Function

End Class
