' The forms share one X display and message queue, so their tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: media files made at run time, an answer to Abrir's file dialog and a wait
''' that keeps the forms' messages, and so Timer1, going.
''' </summary>
Module Ayuda

    ''' <summary>
    ''' Writes about segundos of silent MPEG-1 Layer III frames (32 kbps, 44.1 kHz, mono) and tags
    ''' them; titulo or autor Nothing leaves the file without that tag.
    ''' </summary>
    Function Mp3(ByVal carpeta As String, ByVal nombre As String, ByVal titulo As String, ByVal autor As String, ByVal segundos As Integer) As String
        Dim ruta As String = Path.Combine(carpeta, nombre)
        Dim marco(103) As Byte
        marco(0) = &HFF : marco(1) = &HFB : marco(2) = &H10 : marco(3) = &HC4
        Using salida As FileStream = File.Create(ruta)
            For i As Integer = 0 To segundos * 4000 \ marco.Length
                salida.Write(marco, 0, marco.Length)
            Next
        End Using
        Using archivo As TagLib.File = TagLib.File.Create(ruta)
            archivo.Tag.Title = titulo
            If autor IsNot Nothing Then archivo.Tag.Performers = {autor}
            archivo.Save()
        End Using
        Return ruta
    End Function

    ''' <summary>
    ''' A playlist of "Uno" by Ana (75 s) and "Dos" by Beto (130 s), the second given by a relative
    ''' name after a comment and a blank line.
    ''' </summary>
    Function Lista(ByVal carpeta As String) As String
        Mp3(carpeta, "uno.mp3", "Uno", "Ana", 75)
        Mp3(carpeta, "dos.mp3", "Dos", "Beto", 130)
        Dim ruta As String = Path.Combine(carpeta, "lista.m3u")
        File.WriteAllText(ruta, "#EXTM3U" & vbCrLf & Path.Combine(carpeta, "uno.mp3") & vbCrLf & vbCrLf & "dos.mp3" & vbCrLf)
        Return ruta
    End Function

    ''' <summary>
    ''' Clicks Abrir and answers its file dialog as a user would: types ruta into the name box and
    ''' accepts, or cancels the dialog where ruta is Nothing.
    ''' </summary>
    Sub Abrir(ByVal f As MP3Record.FrmPlayer, ByVal ruta As String)
        Contestar(f, ruta)
        f.CmdAbrir.PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the next dialog opened over the form ultima, as Abrir describes.
    ''' </summary>
    Sub Contestar(ByVal ultima As Form, ByVal ruta As String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim dialogo As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               If dialogo Is ultima Then Return
                               t.Dispose()
                               If ruta Is Nothing Then
                                   dialogo.Close()
                               Else
                                   dialogo.ActiveControl.Text = ruta
                                   dialogo.AcceptButton.PerformClick()
                               End If
                           End Sub
        t.Start()
    End Sub

    Sub Esperar(ByVal milisegundos As Integer)
        Dim fin As DateTime = DateTime.Now.AddMilliseconds(milisegundos)
        Do While DateTime.Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

End Module

''' <summary>
''' A test with a folder of its own for the files it makes, removed when the test ends.
''' </summary>
Public MustInherit Class ConCarpeta
    Implements IDisposable

    Protected ReadOnly carpeta As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "mp3record." & Path.GetRandomFileName())).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(carpeta, True)
    End Sub

End Class
