' Raises UserInactive when Windows reports no input for longer than InactiveInterval. On each
' timer Tick the idle milliseconds are computed from GetLastInputInfo and compared with the
' threshold, and Enabled starts and stops that timer.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' Raises the UserInactive event when no user input has been received for InactiveInterval milliseconds.
''' </summary>
''' <remarks></remarks>
<DefaultEvent("UserInactive")> _
Public Class InactiveTimer
  Inherits Component

  Private Structure LASTINPUTINFO
    Public cbSize As Int32
    ' Last input time in milliseconds 
    Public dwTime As Int32
  End Structure

  Private Declare Function GetLastInputInfo Lib "user32.dll" (ByRef plii As LASTINPUTINFO) As Boolean

  Public Event UserInactive()

  ''' <summary>
  ''' Default is 30 * 1000 * 10 = 300000 ms, which is five minutes.
  ''' </summary>
  Private m_InactiveInterval As Integer = 30 * 1000 * 10

  Private Function ElapsedIdleTime() As Integer
    Dim inputInfo As New LASTINPUTINFO()
    ' Windows requires cbSize to be set to the structure size, 8 bytes for two Int32 fields,
    ' before it fills dwTime.
    inputInfo.cbSize = Len(inputInfo)
    If GetLastInputInfo(inputInfo) = False Then
      Throw New Exception("Error getting last input information")
    End If

    ' Idle time is the current tick count minus the tick of the last input, e.g. 500000 - 420000 =
    ' 80000 ms.
    Return (Environment.TickCount - inputInfo.dwTime)
  End Function

  Private Sub tmrInactive_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInactive.Tick
    Dim InactiveTime As Integer = ElapsedIdleTime()
    ' Fires on every tick while idle time stays above the threshold, not just once.
    If InactiveTime > m_InactiveInterval Then
      RaiseEvent UserInactive()
    End If
  End Sub

  <System.ComponentModel.Description("The control raises its UserInactive event when this number of milliseconds have ellapsed without user input.")> _
  Public Property InactiveInterval() As Integer
    Get
      Return m_InactiveInterval
    End Get
    Set(ByVal Value As Integer)
      m_InactiveInterval = Value
    End Set
  End Property


  Public Property Enabled() As Boolean
    Get
      Return tmrInactive.Enabled
    End Get
    Set(ByVal value As Boolean)
      tmrInactive.Enabled = value
    End Set
  End Property

End Class
