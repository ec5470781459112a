Imports MP3Record

''' <summary>
''' The main window's jobs, through a shown FrmPlayer whose Load creates the player. Abrir's dialog
''' is answered from the test (Ayuda.Abrir).
''' </summary>
Public Class FrmPlayerTests
    Inherits ConCarpeta

    ''' <summary>
    ''' A shown FrmPlayer playing "Uno" by Ana (75 s), opened with Abrir.
    ''' </summary>
    Private Function ReproduciendoUno() As FrmPlayer
        ' Not disposed here; each caller wraps the form in Using.
        Dim f As New FrmPlayer
        f.Show()
        Abrir(f, Mp3(carpeta, "uno.mp3", "Uno", "Ana", 75))
        Return f
    End Function

    <Fact>
    Public Sub Inicio()
        Using f As New FrmPlayer
            f.Show()
            ' The version after "v. " must be exactly five characters.
            Assert.Matches("^Reproductor de Audio v\. .{5}$", f.Text)
            ' With nothing loaded, neither Reproducir nor the list view can be used.
            Assert.False(f.CmdReproducir.Enabled)
            Assert.False(f.CmdVerLista.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AbrirCargaYReproduceSegunLaExtension()
        Using f As New FrmPlayer
            f.Show()
            ' A single .mp3 is a list of one, so the list view stays off.
            Abrir(f, Mp3(carpeta, "tres.mp3", "Tres", "Ana", 2))
            Assert.False(f.CmdVerLista.Enabled)
            Assert.Equal("Tres", f.lblCancion.Text)
            Assert.True(f.CmdPausa.Enabled)

            ' An .m3u turns the list view on and shows its first entry.
            Abrir(f, Lista(carpeta))
            Assert.True(f.CmdVerLista.Enabled)
            Assert.Equal("Uno", f.lblCancion.Text)

            ' Cancelling the dialog keeps the loaded list and its labels.
            Abrir(f, Nothing)
            Assert.Equal("Uno", f.lblCancion.Text)
            Assert.True(f.CmdVerLista.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MuestraLoQueSuena()
        Using f As FrmPlayer = ReproduciendoUno()
            Assert.Equal("Uno", f.lblCancion.Text)
            Assert.Equal("Ana", f.lblInterprete.Text)
            ' 75 seconds shows as minutes and seconds: 01:15.
            Assert.Equal("01:15", f.lblTiempocancion.Text)
            Assert.True(f.CmdAnterior.Enabled And f.CmdDetener.Enabled And f.CmdSiguiente.Enabled And f.CmdPausa.Enabled)
            Assert.False(f.CmdReproducir.Enabled)

            ' With no title tag the title is the file name; the stub throws for the missing
            ' author, yet the label must read "Interprete Desconocido".
            Abrir(f, Mp3(carpeta, "anonimo.mp3", Nothing, Nothing, 2))
            Assert.Equal("anonimo", f.lblCancion.Text)
            Assert.Equal("Interprete Desconocido", f.lblInterprete.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TiempoTranscurridoSigueTrasLaPausa()
        Using f As FrmPlayer = ReproduciendoUno()
            ' Esperar pumps messages so Timer1 ticks; after 1.3 s whole seconds read 00:01.
            Esperar(1300)
            Assert.Equal("00:01", f.lblTiempoReproduccion.Text)
            f.CmdPausa.PerformClick()
            ' Pausing and resuming at once, then 1.3 s more, gives 00:02: the first second is kept
            ' and the pause adds nothing.
            f.CmdReproducir.PerformClick()
            Esperar(1300)
            Assert.Equal("00:02", f.lblTiempoReproduccion.Text)

            ' After a stop, and in a newly opened file, the count starts again with no paused time.
            f.CmdPausa.PerformClick()
            ' Stop then play restarts the count, so 1.3 s reads 00:01 again.
            f.CmdDetener.PerformClick()
            f.CmdReproducir.PerformClick()
            Esperar(1300)
            Assert.Equal("00:01", f.lblTiempoReproduccion.Text)
            f.CmdPausa.PerformClick()
            ' Opening a file while paused also starts the count from zero.
            Abrir(f, Mp3(carpeta, "tres.mp3", "Tres", "Ana", 2))
            Esperar(1300)
            Assert.Equal("00:01", f.lblTiempoReproduccion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PausaDetieneLaCuenta()
        Using f As FrmPlayer = ReproduciendoUno()
            Esperar(1300)
            f.CmdPausa.PerformClick()
            Assert.True(f.CmdReproducir.Enabled)
            Assert.False(f.CmdPausa.Enabled)
            ' While paused the count stays at the second reached before the pause.
            Esperar(1300)
            Assert.Equal("00:01", f.lblTiempoReproduccion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReproducirReanuda()
        Using f As FrmPlayer = ReproduciendoUno()
            f.CmdPausa.PerformClick()
            Assert.True(f.CmdReproducir.Enabled)
            f.CmdReproducir.PerformClick()
            Assert.False(f.CmdReproducir.Enabled)
            Assert.True(f.CmdPausa.Enabled)
            ' Resuming must restart Timer1 as well as swap the buttons.
            Assert.True(f.Timer1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DetenerVuelveACero()
        Using f As FrmPlayer = ReproduciendoUno()
            Esperar(1300)
            f.CmdDetener.PerformClick()
            ' The short wait lets a pending tick run before 00:00 is checked.
            Esperar(300)
            Assert.Equal("00:00", f.lblTiempoReproduccion.Text)
            Assert.False(f.CmdDetener.Enabled Or f.CmdAnterior.Enabled Or f.CmdSiguiente.Enabled Or f.CmdPausa.Enabled)
            Assert.True(f.CmdReproducir.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PrevioYSiguienteEnLaLista()
        Using f As New FrmPlayer
            f.Show()
            Abrir(f, Lista(carpeta))
            ' Moving in the list refreshes every label: "Dos" runs 130 s, shown as 02:10.
            f.CmdSiguiente.PerformClick()
            Assert.Equal("Dos", f.lblCancion.Text)
            Assert.Equal("Beto", f.lblInterprete.Text)
            Assert.Equal("02:10", f.lblTiempocancion.Text)
            f.CmdAnterior.PerformClick()
            Assert.Equal("Uno", f.lblCancion.Text)
            Assert.Equal("Ana", f.lblInterprete.Text)
            Assert.Equal("01:15", f.lblTiempocancion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VolumenEsDiezVecesLaBarra()
        Using f As New FrmPlayer
            f.Show()
            ' Setting Value from code raises no Scroll, so OnScroll is invoked below.
            f.TrackBar1.Value = 7
            ' Raises Scroll as the bar does when the user moves it.
            GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TrackBar1, {EventArgs.Empty})
            ' player is a non-public property, read by reflection; bar 7 must give volume 70.
            Dim player As WMPLib.WindowsMediaPlayerClass = GetType(FrmPlayer).GetProperty("player", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
            Assert.Equal(70, player.settings.volume)
        End Using
    End Sub

    <Fact>
    Public Sub CerrarTerminaElPrograma()
        ' Run as the program's own start does: Application.Run returns once the main window closes.
        Dim f As New FrmPlayer
        ' Set only if the ten-second limit fires before the window closes.
        Dim agotado As Boolean = False
        Dim clic As New Timer With {.Interval = 300}
        ' The timer stops itself so Cerrar is clicked just once, 300 ms into the message loop.
        AddHandler clic.Tick, Sub()
                                  clic.Stop()
                                  f.CmdCerrar.PerformClick()
                              End Sub
        Dim limite As New Timer With {.Interval = 10000}
        ' Ends the loop if Cerrar did not, so the test fails rather than hangs.
        AddHandler limite.Tick, Sub()
                                    agotado = True
                                    Application.ExitThread()
                                End Sub
        clic.Start()
        limite.Start()
        Application.Run(f)
        limite.Dispose()
        clic.Dispose()
        ' Run must have returned through the window closing, not through the limit.
        Assert.False(agotado)
        Assert.True(f.IsDisposed)
    End Sub

End Class
