' Plays one sound file through Windows MCI string commands sent to winmm.dll. OpenSoundFile opens
' the file under an alias and records its name in fname only when the open succeeds.
' PlaySoundFile, PauseSoundFile and StopSoundFile then send commands that name the same alias, and
' each returns early while fname is empty. Every command goes through Execute, which leaves a
' result text in Message. When a file is already recorded, opening another one closes the current
' alias first.
Imports System.IO

Public Class MciPlayClass
    Private _msg As String = ""        'メッセージ
    Private _fname As String = ""      'ファイル名
    ''' <summary>
    ''' The alias names the device in every command this class builds, so it is fixed by the
    ''' constructor before any file is opened.
    ''' </summary>
    Private _snd_alias As String = "MySound"

    Private Declare Ansi Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, _
                                  ByVal hwndCallback As IntPtr) As Integer

    Private Declare Ansi Function mciGetErrorString Lib "winmm.dll" Alias "mciGetErrorStringA" (ByVal dwError As Integer, ByVal lpstrBuffer As String, _
                                       ByVal uLength As Integer) As Integer

    Public Sub New(Optional ByVal sound_alias As String = "MySound")
        _snd_alias = sound_alias
    End Sub

    Public ReadOnly Property Message() As String
        Get
            Return _msg
        End Get
    End Property

    Public Property fname() As String
        Get
            Return _fname
        End Get
        Set(ByVal Value As String)
            _fname = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the MCI error code, with 0 meaning success. Message is cleared on success, set to a
    ''' fixed text for -1, and otherwise set to the text from mciGetErrorString, or to a fallback
    ''' text when that call returns 0.
    ''' </summary>
    Private Function Execute(ByVal Order As String) As Integer
        Dim ret As Integer
        Dim lResult As Integer
        Dim strBuffer As String
        Dim uLength As Integer

        ' An empty buffer of length 0 asks for no answer, as Nothing does; Mono cannot pass
        ' Nothing for a Declare's String.
        ret = mciSendString(Order, "", 0, IntPtr.Zero)
        If ret = 0 Then
            _msg = ""
        Else
            If ret = -1 Then
                _msg = "コマンド文字列が指定されていません"
            Else
                _msg = "エラー文字列が取得できません"
                ' The ANSI call writes into this 255-character buffer, and Len gives the size
                ' passed with it.
                strBuffer = New String(" ", 255)
                uLength = Len(strBuffer)
                lResult = mciGetErrorString(ret, strBuffer, _
                      uLength)
                If lResult > 0 Then
                    If strBuffer IsNot Nothing Then
                        _msg = strBuffer
                    End If
                End If
            End If
        End If
        Return ret
    End Function

    Public Sub OpenSoundFile(ByVal fname As String)
        Dim Order As String

        If Not File.Exists(fname) Then
            Return
        End If

        ' StopSoundFile closes the alias and clears fname, so the open below can reuse the same
        ' alias.
        If Me.fname <> "" Then
            StopSoundFile()
        End If

        Order = [String].Format("open ""{0}"" alias {1}", fname, _snd_alias)
        ' fname is kept only when the device opened, so the other commands address an open alias.
        If Execute(Order) = 0 Then Me.fname = fname
    End Sub

    Public Sub PlaySoundFile(Optional ByVal repeat As Boolean = False)
        Dim Order As String

        If fname = "" Then
            Return
        End If

        If Not File.Exists(fname) Then
            Return
        End If

        ' With the default alias and repeat True, the command becomes "Play MySound repeat".
        Order = [String].Format("Play {0}", _snd_alias)
        If repeat Then
            Order = Order & " repeat"
        End If
        Execute(Order)
    End Sub

    Public Sub StopSoundFile()
        Dim Order As String
        ' The alias is closed even when its file is gone from disk.
        If fname = "" Then
            Return
        End If

        Order = [String].Format("Close {0}", _snd_alias)
        Execute(Order)
        ' fname is cleared even if Close fails, so Play and Pause do nothing until a new file is
        ' opened.
        fname = ""
    End Sub

    Public Sub PauseSoundFile()
        Dim Order As String
        If fname = "" Then
            Return
        End If

        If Not File.Exists(fname) Then
            Return
        End If

        Order = [String].Format("Pause {0}", _snd_alias)
        Execute(Order)
    End Sub
End Class
