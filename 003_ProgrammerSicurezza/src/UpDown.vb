' A user control with an up button and a down button that step an integer, keeping Minimum <=
' Value <= Maximum, starting at 0..100 with Value 0. The range setters reject a bound that would
' cross the other one and pull Value inside the new range. Each click moves Value by one and
' raises UpClick or DownClick only when it actually moved.
Imports System
Imports System.Drawing
Imports System.Windows.Forms

Public Class UpDown
    Public Sub New()

        ' Chiamata richiesta da Progettazione componenti.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        m_Minimum = 0
        m_Maximum = 100
        m_Value = m_Minimum
    End Sub

    Dim m_Maximum As Integer
    Dim m_Minimum As Integer
    Dim m_Value As Integer

    Public Property Maximum() As Integer
        Get
            Maximum = m_Maximum
        End Get
        Set(ByVal Maximum_Value As Integer)
            ' Bounds must be moved in a safe order. To shift 0..100 to 200..300, set Maximum to
            ' 300 first, because setting Minimum to 200 while Maximum is 100 throws.
            If Maximum_Value < m_Minimum Then
                Throw New ArgumentException("Maximum cannot be less then minimum")
            End If
            m_Maximum = Maximum_Value
            ' For example, with Value 80, lowering Maximum to 50 makes Value 50 without raising
            ' any event.
            If m_Value > m_Maximum Then
                m_Value = m_Maximum
            End If
        End Set
    End Property

    Public Property Minimum() As Integer
        Get
            Minimum = m_Minimum
        End Get
        Set(ByVal Minimum_Value As Integer)
            If Minimum_Value > m_Maximum Then
                Throw New ArgumentException("Minimum cannot be greater then maximum")
            End If
            m_Minimum = Minimum_Value
            If m_Value < m_Minimum Then
                m_Value = m_Minimum
            End If
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Value = m_Value
        End Get
        Set(ByVal Value_Value As Integer)
            If Value_Value < Minimum Or Value_Value > Maximum Then
                Throw New ArgumentException("Value cannot be less then minium nor greater then maximum")
            End If
            m_Value = Value_Value
        End Set
    End Property

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Dim w As Integer = Me.Width
        ' CInt rounds halves to even, so a Height of 25 gives 12 for each button.
        Dim h As Integer = CInt(Me.Height / 2)

        MyBase.OnResize(e)

        Me.ButtonUp.Location = New Point(0, 0)
        Me.ButtonUp.Size = New Size(w, h)
        Me.ButtonDown.Location = New Point(0, h)
        Me.ButtonDown.Size = New Size(w, h)
    End Sub

    Public Event UpClick As EventHandler
    Private Sub ButtonUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        ' At the limit a click changes nothing and raises no event. The hidden UpClickEvent field
        ' is Nothing when no handler is subscribed, and the sender passed on is Me, not the
        ' button.
        If m_Value < m_Maximum Then
            m_Value = m_Value + 1
            If Not IsNothing(UpClickEvent) Then
                UpClickEvent(Me, e)
            End If
        End If
    End Sub

    Public Event DownClick As EventHandler
    Private Sub ButtonDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDown.Click
        ' Mirrors the up button: at Minimum nothing changes and DownClick is not raised.
        If m_Value > m_Minimum Then
            m_Value = m_Value - 1
            If Not IsNothing(DownClickEvent) Then
                DownClickEvent(Me, e)
            End If
        End If
    End Sub

End Class
