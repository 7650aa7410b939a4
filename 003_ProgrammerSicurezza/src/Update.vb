' Declares an interface whose implementers receive a single state byte through getState.
Option Strict Off
Option Explicit On 
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

#Region "DECLARATION"
Public Interface Update
    Sub getState(ByVal st As Byte)
End Interface
#End Region '#Region "DECLARATION"
