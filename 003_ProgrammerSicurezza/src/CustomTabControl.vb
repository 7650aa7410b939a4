' Tab control that can hide its tab strip so the pages fill the whole control. Setting HideTabs
' forces the base control into multiline mode and refreshes its styles. While tabs are hidden, the
' shadowed Multiline keeps reporting and enforcing True. DisplayRectangle gives pages either the
' full client area or the space left beside the strip.
Imports System.ComponentModel

''' <summary>
''' Informazioni custom tabstrip
''' </summary>
<ToolboxBitmap(GetType(System.Windows.Forms.TabControl))> Public Class CustomTabControl
    Inherits System.Windows.Forms.TabControl

    Private m_HideTabs As Boolean

    ' Constructors
    Public Sub New()
        MyBase.New()
    End Sub

    <RefreshProperties(RefreshProperties.All), DefaultValue(False)> _
    Public Property HideTabs() As Boolean
        Get
            Return m_HideTabs
        End Get
        Set(ByVal Value As Boolean)
            If m_HideTabs = Value Then
                Return
            End If
            m_HideTabs = Value
            If Value Then
                MyBase.Multiline = True
            End If
            ' Turning HideTabs off leaves the base Multiline value as it is rather than restoring
            ' an earlier one.
            Me.UpdateStyles()
        End Set
    End Property

    <RefreshProperties(RefreshProperties.All)> _
    Public Shadows Property Multiline() As Boolean
        Get
            If Me.HideTabs Then
                Return True
            Else
                Return MyBase.Multiline
            End If
        End Get
        Set(ByVal Value As Boolean)
            ' While tabs are hidden, any assigned value is ignored and the base stays multiline.
            If Me.HideTabs Then
                MyBase.Multiline = True
            Else
                MyBase.Multiline = Value
            End If
        End Set
    End Property

    Public Overrides ReadOnly Property DisplayRectangle() As System.Drawing.Rectangle
        Get
            Dim Rect As Rectangle
            If Me.HideTabs Then
                Rect = New Rectangle(0, 0, Me.Width, Me.Height)
                Return Rect
            Else
                ' TabAlignment Top and Bottom are 0 and 1, so for those the strip depth is the tab
                ' height; for Left and Right the tabs are turned sideways and ItemSize.Width is
                ' used.
                Dim ItemHeight As Integer = If(CInt(Me.Alignment) <= 1, Me.ItemSize.Height, Me.ItemSize.Width)
                Dim tabStripHeight As Integer
                If Me.Appearance = TabAppearance.Normal Then
                    ' Example: Top alignment, Normal appearance, ItemSize.Height 18 and two rows
                    ' give 5 + 18 * 2 = 41, so pages get Rectangle(4, 41, Width - 8, Height - 45).
                    tabStripHeight = 5 + (ItemHeight * Me.RowCount)
                Else
                    tabStripHeight = (3 + ItemHeight) * Me.RowCount
                End If

                Select Case Me.Alignment
                    Case TabAlignment.Top
                        Rect = New Rectangle(4, tabStripHeight, Me.Width - 8, Me.Height - tabStripHeight - 4)
                        Return Rect
                    Case TabAlignment.Bottom
                        Rect = New Rectangle(4, 4, Me.Width - 8, Me.Height - tabStripHeight - 4)
                        Return Rect
                    Case TabAlignment.Left
                        Rect = New Rectangle(tabStripHeight, 4, Me.Width - tabStripHeight - 4, Me.Height - 8)
                        Return Rect
                End Select
                ' Reached only for Right alignment: the strip sits at the right edge, so the page
                ' starts at x = 4 and loses the strip depth from its width.
                Rect = New Rectangle(4, 4, Me.Width - tabStripHeight - 4, Me.Height - 8)
                Return Rect
            End If
        End Get
    End Property

End Class
