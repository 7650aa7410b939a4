' Wraps a ToolStripLabel and a ToolStripProgressBar so callers can report progress text and
' position through one object that tolerates either control being Nothing. When the matching
' control is missing, getters return 0 or an empty string and setters do nothing.
Imports System
Imports System.Windows.Forms

Public Class ProgressMonitor

    Private m_ProgressLabel As ToolStripLabel
    Private m_ProgressBar As ToolStripProgressBar
    Private m_UpdateUI As Boolean

    Public Sub New(ByVal progressLabel As ToolStripLabel, ByVal progressBar As ToolStripProgressBar)
        m_ProgressLabel = progressLabel
        m_ProgressBar = progressBar
        m_UpdateUI = True
    End Sub

    Public Property UpdateUI() As Boolean
        Get
            UpdateUI = m_UpdateUI
        End Get
        Set(ByVal value As Boolean)
            m_UpdateUI = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the bar's own Maximum, so the upper check in the Value setter always uses
    ''' the bar's current limit.
    ''' </summary>
    Public Property Maximum() As Integer
        Get
            If Not m_ProgressBar Is Nothing Then
                Maximum = m_ProgressBar.Maximum
            Else
                Maximum = 0
            End If
        End Get
        Set(ByVal value As Integer)
            If Not m_ProgressBar Is Nothing Then
                m_ProgressBar.Maximum = value
                If m_UpdateUI Then
                End If
            End If
        End Set
    End Property

    Public Property Value() As Integer
        Get
            If Not m_ProgressBar Is Nothing Then
                Value = m_ProgressBar.Value
            Else
                Value = 0
            End If
        End Get
        Set(ByVal value As Integer)
            If Not m_ProgressBar Is Nothing Then
                ' Values above the bar's current Maximum are dropped silently: with Maximum 100,
                ' setting 150 leaves the bar where it was. Values below the bar's Minimum are not
                ' filtered and go on to ToolStripProgressBar, which rejects out-of-range values
                ' with ArgumentOutOfRangeException.
                If value <= Maximum Then
                    m_ProgressBar.Value = value
                    If m_UpdateUI Then
                    End If
                End If
            End If
        End Set
    End Property

    Public Property Text() As String
        Get
            If Not m_ProgressLabel Is Nothing Then
                Text = m_ProgressLabel.Text
            Else
                Text = ""
            End If
        End Get
        Set(ByVal value As String)
            If Not m_ProgressLabel Is Nothing Then
                m_ProgressLabel.Text = value
                If m_UpdateUI Then
                End If
            End If
        End Set
    End Property

End Class
