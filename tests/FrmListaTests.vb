Imports MP3Record

''' <summary>
''' The playlist window, opened as the program opens it: Abrir on an .m3u, then "Ver Lista de
''' Reproducción" on the main window.
''' </summary>
Public Class FrmListaTests
    Inherits ConCarpeta

    ''' <summary>
    ''' Shows the form first so its Load creates the player, then opens the playlist through
    ''' Ayuda.Abrir. Single expects exactly one FrmLista after the click and throws if there is none
    ''' or more than one.
    ''' </summary>
    Private Function VerLista(ByVal f As FrmPlayer, ByVal lista As String) As FrmLista
        f.Show()
        Abrir(f, lista)
        f.CmdVerLista.PerformClick()
        Return Application.OpenForms.OfType(Of FrmLista)().Single()
    End Function

    <Fact>
    Public Sub VerEditarYGuardarLaLista()
        ' Writes uno.mp3, dos.mp3 and lista.m3u into this test's folder; texto keeps the playlist
        ' text to compare with what the window shows.
        Dim lista As String = Ayuda.Lista(carpeta)
        Dim texto As String = File.ReadAllText(lista)
        Using f As New FrmPlayer
            Dim l As FrmLista = VerLista(f, lista)
            ' Viewing the list renames the playlist to a .txt beside it, so the .m3u is gone while
            ' the window is open.
            Dim txt As String = Path.ChangeExtension(lista, ".txt")
            Assert.True(File.Exists(txt))
            Assert.False(File.Exists(lista))
            ' Line endings are turned into LF and trailing ones trimmed, so the check holds
            ' whichever endings the box keeps.
            Assert.Equal(texto.Replace(vbCrLf, vbLf).TrimEnd(), l.rtbLista.Text.Replace(vbCrLf, vbLf).TrimEnd())
            Assert.False(l.rtbLista.Enabled)

            ' A second click finds the .m3u already renamed: a message, and no second window.
            Contestar(l, Nothing)
            f.CmdVerLista.PerformClick()
            Assert.Same(l, Application.OpenForms.OfType(Of FrmLista)().Single())

            ' Editar enables the box; Cerrar writes its text back to the .m3u, removes the .txt
            ' and disposes the window.
            l.CmdEditar.PerformClick()
            Assert.True(l.rtbLista.Enabled)
            l.rtbLista.Text = "dos.mp3"
            l.CmdCerrar.PerformClick()
            Assert.True(l.IsDisposed)
            Assert.False(File.Exists(txt))
            Assert.Equal("dos.mp3", File.ReadAllText(lista).TrimEnd())
        End Using
    End Sub

    <Fact>
    Public Sub CerrarSinEditarDejaLaLista()
        Dim lista As String = Ayuda.Lista(carpeta)
        Dim bytes As Byte() = File.ReadAllBytes(lista)
        Using f As New FrmPlayer
            ' Closing without editing must give back the .m3u byte for byte.
            VerLista(f, lista).CmdCerrar.PerformClick()
            Assert.Equal(bytes, File.ReadAllBytes(lista))
        End Using
    End Sub

    <Fact>
    Public Sub CambiarExtensionCambiaSoloLaUltima()
        Using l As New FrmLista
            ' The folder name holds a dot, so only the part after the last dot of the file name
            ' may change.
            Assert.Equal("/tmp/mis.listas/lista.txt", l.CambiarExtension("/tmp/mis.listas/lista.m3u", ".txt"))
        End Using
    End Sub

End Class
