' Stand-in for Windows Media Player (WMPLib), a host program and audio renderer that is not rebuilt
' here: it plays no sound. It keeps the loaded list and the current entry, raises PlayStateChange as
' the player would (1 = stopped, 2 = paused, 3 = playing) and reads what it reports of a file (tags,
' duration) from that file with TagLibSharp.
Public Class WindowsMediaPlayerClass
    Public Event PlayStateChange(ByVal NewState As Integer)

    Private ruta As String
    Private lista As New List(Of String)
    Private actual As Integer

    Public ReadOnly Property settings As New PlayerSettings

    ''' <summary>
    ''' Setting it loads the file and plays it. An .m3u playlist loads its entries (lines that are not
    ''' blank and don't start with #, relative ones taken from the playlist's folder); any other file
    ''' is a list of one. Reading it gives back what was set.
    ''' </summary>
    Public Property URL As String
        Get
            Return ruta
        End Get
        Set(ByVal value As String)
            ruta = value
            lista.Clear()
            If Path.GetExtension(value).ToLowerInvariant() = ".m3u" Then
                For Each linea As String In File.ReadAllLines(value)
                    If linea.Trim() <> "" AndAlso Not linea.StartsWith("#") Then
                        lista.Add(Path.Combine(Path.GetDirectoryName(value), linea.Trim()))
                    End If
                Next
            Else
                lista.Add(value)
            End If
            actual = 0
            play()
        End Set
    End Property

    Public ReadOnly Property currentMedia As Media
        Get
            Return New Media(lista(actual))
        End Get
    End Property

    ''' <summary>
    ''' With nothing loaded there is nothing to play, and no state changes.
    ''' </summary>
    Public Sub play()
        If lista.Count = 0 Then Return
        RaiseEvent PlayStateChange(3)
    End Sub

    Public Sub pause()
        RaiseEvent PlayStateChange(2)
    End Sub

    Public Sub [stop]()
        RaiseEvent PlayStateChange(1)
    End Sub

    Public Sub [next]()
        If actual + 1 < lista.Count Then
            actual += 1
            play()
        End If
    End Sub

    Public Sub previous()
        If actual > 0 Then
            actual -= 1
            play()
        End If
    End Sub
End Class

''' <summary>
''' One entry of the player's list, read from its file.
''' </summary>
Public Class Media
    Private ruta As String

    Public Sub New(ByVal ruta As String)
        Me.ruta = ruta
    End Sub

    ''' <summary>
    ''' Length in seconds, from the file's audio header.
    ''' </summary>
    Public ReadOnly Property duration As Double
        Get
            Using archivo As TagLib.File = TagLib.File.Create(ruta)
                Return archivo.Properties.Duration.TotalSeconds
            End Using
        End Get
    End Property

    ''' <summary>
    ''' "title" or "author" from the file's tags. A file with no title goes by its file name; an
    ''' author that the file does not hold fails.
    ''' </summary>
    Public Function getItemInfoByType(ByVal name As String, ByVal language As String, ByVal index As Integer) As String
        Dim valor As String = Nothing
        Using archivo As TagLib.File = TagLib.File.Create(ruta)
            Select Case name.ToLowerInvariant()
                Case "title"
                    valor = archivo.Tag.Title
                    If String.IsNullOrEmpty(valor) Then valor = Path.GetFileNameWithoutExtension(ruta)
                Case "author"
                    valor = archivo.Tag.FirstPerformer
            End Select
        End Using
        If String.IsNullOrEmpty(valor) Then
            Throw New ArgumentException("The file holds no " & name & ": " & ruta)
        End If
        Return valor
    End Function
End Class

Public Class PlayerSettings
    ''' <summary>
    ''' 0 to 100. Nothing is heard either way.
    ''' </summary>
    Public Property volume As Integer
End Class
