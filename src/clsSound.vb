' Plays a sound file, given by its path, without waiting for it to finish.
Option Explicit On

Imports System.Media

Public Class clsSound

#Region "確認音再生処理"

    Public Sub PlaySoundFile(ByVal sPathName As String)
        Dim cSoundPlayer As New System.Media.SoundPlayer(sPathName)
        cSoundPlayer.Play()
    End Sub

#End Region

End Class
