Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The images the code reads as My.Resources: blank 16x16 placeholders.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        ''' <summary>
        ''' A single 16x16 bitmap is built when the module is first used and is shared by every
        ''' property below.
        ''' </summary>
        Private ReadOnly m_Blank As New System.Drawing.Bitmap(16, 16)

        ''' <summary>
        ''' Returns the shared instance itself, so disposing or drawing on it changes what every
        ''' other property returns.
        ''' </summary>
        Friend ReadOnly Property led_connected() As System.Drawing.Bitmap
            Get
                Return m_Blank
            End Get
        End Property

        Friend ReadOnly Property led_notconnected() As System.Drawing.Bitmap
            Get
                Return m_Blank
            End Get
        End Property

        Friend ReadOnly Property led_error() As System.Drawing.Bitmap
            Get
                Return m_Blank
            End Get
        End Property

        Friend ReadOnly Property utente() As System.Drawing.Bitmap
            Get
                Return m_Blank
            End Get
        End Property

        ''' <summary>
        ''' Like the others, this returns the same blank image, so all these icons look identical on
        ''' screen.
        ''' </summary>
        Friend ReadOnly Property connected() As System.Drawing.Bitmap
            Get
                Return m_Blank
            End Get
        End Property

    End Module

End Namespace
