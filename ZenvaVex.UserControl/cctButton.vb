' A Button that recolors itself as the mouse hovers, presses, releases and leaves, and plays a
' wave file through the Windows MCI command-string interface on each click. The mouse handlers
' only swap BackColor among three stored colors, while Click also calls msub_PlaySound. Colors,
' file and volume are set through the properties.
Imports System.Runtime.InteropServices

<System.Drawing.ToolboxBitmap(GetType(cctButton), "Button.bmp")> _
Public Class cctButton
    Inherits Button

    ''' <summary>
    ''' Every call here passes an empty return buffer of length 0 and ignores the returned code, so
    ''' MCI errors go unnoticed.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" _
        (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, _
         ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Int32

    Private m_colClick As Color = Color.DarkGray
    Private m_colHover As Color = Color.LightGray
    ''' <summary>
    ''' Stays Color.Empty until LeaveColor is set, and MouseLeave restores this value.
    ''' </summary>
    Private m_colLeave As Color
    Private m_strWaveFileName As String = "C:\Users\demo\Downloads\CLICK_wav\ok\short6.wav"
    Private m_intVolume As Integer = 1000

    Private Sub msub_PlaySound()
        Dim lpstrCommand As String
        Dim lpstrReturnString As String

        'Stop and close any open sound file
        lpstrCommand = "stop MySound"
        lpstrReturnString = ""
        mciSendString(lpstrCommand, lpstrReturnString, 0, 0)
        lpstrCommand = "close MySound"
        lpstrReturnString = ""
        mciSendString(lpstrCommand, lpstrReturnString, 0, 0)

        ' Quoting the path keeps names with spaces whole when MCI parses the command.
        lpstrCommand = String.Format("open ""{0}"" alias MySound", m_strWaveFileName)
        lpstrReturnString = ""
        mciSendString(lpstrCommand, lpstrReturnString, 0, 0)

        ' Sent unchecked; the default 1000 gives "setaudio MySound volume to 1000".
        lpstrCommand = "setaudio MySound volume to " & CStr(m_intVolume)
        lpstrReturnString = ""
        mciSendString(lpstrCommand, lpstrReturnString, 0, 0)

        ' With no wait flag, play returns at once, so the click handler does not block.
        lpstrCommand = "play MySound"
        lpstrReturnString = ""
        mciSendString(lpstrCommand, lpstrReturnString, 0, 0)

    End Sub


    Private Sub cctButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click
        Me.BackColor = m_colClick

        msub_PlaySound()

    End Sub

    Private Sub cctButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Me.BackColor = m_colClick

    End Sub

    Private Sub cctButton_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseHover
        Me.BackColor = m_colHover

    End Sub

    Private Sub cctButton_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        Me.BackColor = m_colLeave

    End Sub

    Private Sub cctButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Release keeps the click color until MouseLeave puts back the leave color.
        Me.BackColor = m_colClick

    End Sub

    Public WriteOnly Property ClickColor() As Color
        Set(ByVal value As Color)
            m_colClick = value
        End Set
    End Property

    Public WriteOnly Property HoverColor() As Color
        Set(ByVal value As Color)
            m_colHover = value
        End Set
    End Property

    Public WriteOnly Property LeaveColor() As Color
        Set(ByVal value As Color)
            m_colLeave = value
            ' Shown at once, since it is the resting color.
            Me.BackColor = value
        End Set
    End Property

    Public WriteOnly Property WaveFileName() As String
        Set(ByVal value As String)
            m_strWaveFileName = value
        End Set
    End Property

    Public Property Volume() As Integer
        Get
            Return m_intVolume
        End Get
        Set(ByVal value As Integer)
            m_intVolume = value
        End Set
    End Property

End Class
