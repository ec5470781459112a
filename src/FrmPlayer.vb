Option Strict Off
Option Explicit On
Imports WMPLib

''' <summary>
''' Main player window. It wraps one Windows Media Player object and drives the buttons, labels and
''' elapsed-time timer from that object's play-state events.
''' </summary>
Public Class FrmPlayer
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Moment of the last play-state change. Timer1 measures elapsed time from here.
    ''' </summary>
    Dim tiempo As DateTime

    ''' <summary>
    ''' Elapsed time saved at the last pause, as "mm:ss". Timer1_Tick parses it by position, so it
    ''' must keep two-digit minutes, a colon at index 2 and two-digit seconds.
    ''' </summary>
    Dim tiempopausa As String

#Disable Warning BC40010 ' La ventana o evento de la herencia 'MediaFilesChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'ModeChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'Disconnect' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'Buffering' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'OpenStateChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'MouseMove' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'CDROMRipStateChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'ScriptCommand' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'DVDNotify' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'PlayerDockedStateChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'Error' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'MarkerHit' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'DeviceConnect' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'LoadingStateChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'SelectionChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'Newstream' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'PositionChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'MouseUp' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'DeviceStatusChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'EndOfStream' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'MediaError' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'ClickEvent' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'DoubleClickEvent' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'KeyDownEvent' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'KeyPressEvent' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'KeyUpEvent' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'MouseDownEvent' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'MouseMoveEvent' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'MouseUpEvent' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'PlayStateChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'ActiveMovieWindowChange' se altera o no se admite en esta versión de .NET Framework.
#Disable Warning BC40010 ' La ventana o evento de la herencia 'Redraw' se altera o no se admite en esta versión de .NET Framework.
    Private WithEvents player As WMPLib.WindowsMediaPlayerClass
#Enable Warning BC40010 ' La ventana o evento de la herencia 'Redraw' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'ActiveMovieWindowChange' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'PlayStateChange' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'MouseUpEvent' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'MouseMoveEvent' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'MouseDownEvent' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'KeyUpEvent' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'KeyPressEvent' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'KeyDownEvent' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'DoubleClickEvent' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'ClickEvent' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'MediaError' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'EndOfStream' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'DeviceStatusChange' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'MouseUp' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'PositionChange' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'Newstream' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'SelectionChange' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'LoadingStateChange' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'DeviceConnect' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'MarkerHit' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'Error' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'PlayerDockedStateChange' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'DVDNotify' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'ScriptCommand' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'CDROMRipStateChange' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'MouseMove' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'OpenStateChange' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'Buffering' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'Disconnect' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'ModeChange' se altera o no se admite en esta versión de .NET Framework.
#Enable Warning BC40010 ' La ventana o evento de la herencia 'MediaFilesChange' se altera o no se admite en esta versión de .NET Framework.

    Private Sub FrmPlayer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 80
        Me.Left = 80
        Me.Text = "Reproductor de Audio v. " & Application.ProductVersion.Substring(0, 5)
        ' Play and playlist view stay off until a file has been opened.
        Me.CmdReproducir.Enabled = False
        Me.CmdVerLista.Enabled = False
        ' Events only attach once the WithEvents field is assigned, and player is Nothing until
        ' Load runs.
        Me.player = New WMPLib.WindowsMediaPlayerClass
    End Sub


    Private Sub CmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAbrir.Click
        AbrirArchivo()
    End Sub

    ''' <summary>
    ''' If the dialog is cancelled, the current media and button states stay as they were.
    ''' </summary>
    Public Sub AbrirArchivo()
        Dim OpenFileDialog1 As New OpenFileDialog()

        With OpenFileDialog1
            .Filter = "Listas de canciones (*.m3u)|*.m3u|Archivos Mpeg Layer 3 (*.mp3)|*.mp3|Archivos de Audio CD (*.cda)|*.cda|Archivos de Windows Media Player (*.wma)|*.wma"

            If .ShowDialog() = DialogResult.OK Then
                If .FileName.EndsWith("m3u", StringComparison.OrdinalIgnoreCase) = True Then
                    Me.CmdVerLista.Enabled = True
                Else
                    Me.CmdVerLista.Enabled = False
                End If
                ' Assigning URL loads the file. The button states then follow from the
                ' PlayStateChange events it raises. A new file counts with no paused offset.
                Me.tiempopausa = String.Empty
                player.URL = .FileName

            End If
        End With

    End Sub

    ''' <summary>
    ''' e is the WMPLib play state: 1 = stopped, 2 = paused, 3 = playing. Other states only reset
    ''' the two caption labels.
    ''' </summary>
    Private Sub player_PlayStateChange(ByVal e As Integer) Handles player.PlayStateChange

        ' Resetting the reference on every state change makes the timer count from the latest
        ' resume. Any paused time is added back from tiempopausa.
        tiempo = DateTime.Now

        lblTitulo.Text = "Reprodución en curso:"
        lblCantante.Text = "Interprete de la canción:"
        Select Case e
            Case 2
                CmdReproducir.Enabled = True
                Me.CmdPausa.Enabled = False
                Me.Timer1.Stop()
                ' Keeps the displayed elapsed time so that the count continues from it after
                ' resume.
                Me.tiempopausa = lblTiempoReproduccion.Text
            Case 3
                CmdAnterior.Enabled = True
                CmdDetener.Enabled = True
                CmdReproducir.Enabled = False
                CmdSiguiente.Enabled = True
                Me.CmdPausa.Enabled = True

                Me.lblTitulo.Text = "Reprodución en curso:"
                ' Unlike the author lookup, a failure here is not caught.
                lblCancion.Text = player.currentMedia.getItemInfoByType("title", "", 0)
                lblCantante.Text = "Interprete de la canción:"
                ' A failed author lookup falls back to a fixed text instead of aborting the
                ' handler.
                Try
                    lblInterprete.Text = player.currentMedia.getItemInfoByType("author", "", 0)
                Catch ex As Exception
                    lblInterprete.Text = "Interprete Desconocido"
                End Try

                ' duration is in seconds. A 215 s track shows "03:35". Fractional seconds are
                ' rounded when converted to whole numbers.
                Dim minutos As Integer = player.currentMedia.duration \ 60
                Dim segundos As Integer = player.currentMedia.duration - (minutos * 60)
                Me.lblTiempocancion.Text = minutos.ToString("00") & ":" & segundos.ToString("00")

                Me.Timer1.Enabled = True
                Me.Timer1.Start()

            Case 1
                CmdDetener.Enabled = False
                CmdReproducir.Enabled = True
                CmdAnterior.Enabled = False
                CmdSiguiente.Enabled = False
                Me.CmdPausa.Enabled = False
                Me.Timer1.Stop()
                Me.Timer1.Enabled = False
                ' Playing again after a stop counts from the start, not from the last pause.
                Me.tiempopausa = String.Empty
        End Select
    End Sub


    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim segundos As Integer
        Dim minutos As Integer
        ' Whole seconds since the last state change.
        segundos = DateDiff(DateInterval.Second, tiempo, DateTime.Now)
        minutos = segundos \ 60
        segundos = segundos - (minutos * 60)

        ' tiempopausa starts as Nothing. VB's = treats Nothing as equal to String.Empty, so this
        ' branch runs until a pause, and again after a stop or a newly opened file.
        If Me.tiempopausa = String.Empty Then
            Me.lblTiempoReproduccion.Text = minutos.ToString("00") & ":" & segundos.ToString("00")
        Else
            ' Adds the paused offset to the time since resume. A pause at "01:30" followed by 45 s
            ' of playback gives 135 s, shown as "02:15".
            Dim total As Integer = (minutos * 60) + segundos + (CInt(Me.tiempopausa.Substring(0, 2)) * 60) + CInt(Me.tiempopausa.Substring(3, 2))
            Me.lblTiempoReproduccion.Text = (total \ 60).ToString("00") & ":" & (total Mod 60).ToString("00")
        End If

    End Sub

    Private Sub CmdReproducir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReproducir.Click
        player.play()
    End Sub

    Private Sub CmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAnterior.Click
        player.previous()
    End Sub

    Private Sub CmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSiguiente.Click
        player.next()
    End Sub

    Private Sub CmdDetener_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDetener.Click
        ' The label is reset here. The button states are left to the stopped event (state 1).
        player.stop()
        CmdReproducir.Enabled = True
        lblTiempoReproduccion.Text = "00:00"
    End Sub

    Private Sub CmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCerrar.Click
        Me.Close()
    End Sub

    Private Sub CmdPausa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPausa.Click
        player.pause()
    End Sub

    ''' <summary>
    ''' TrackBar1 keeps its default range of 0 to 10. Each step adds 10 to the 0–100 player volume.
    ''' Values outside 0–10 leave the volume unchanged.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        With player.settings
            Select Case TrackBar1.Value
                Case 10
                    .volume = 100
                Case 9
                    .volume = 90
                Case 8
                    .volume = 80
                Case 7
                    .volume = 70
                Case 6
                    .volume = 60
                Case 5
                    .volume = 50
                Case 4
                    .volume = 40
                Case 3
                    .volume = 30
                Case 2
                    .volume = 20
                Case 1
                    .volume = 10
                Case 0
                    .volume = 0
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Renames the open playlist on disk from .m3u to .txt before showing FrmLista. For example,
    ''' "lista.m3u" becomes "lista.txt".
    ''' </summary>
    Private Sub CmdVerLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdVerLista.Click
        Dim sTemp As String
        Dim sSalida As String
        Dim sEntrada As String

        sTemp = player.URL
        ' The URL comes from the dialog's .m3u filter, so it has an extension dot to cut at.
        Dim i As Integer = sTemp.LastIndexOf(".")
        sSalida = sTemp.Substring(0, i)
        sEntrada = sTemp
        sTemp = sSalida & ".txt"

        ' File.Move fails if the .txt name already exists or the source file is no longer at
        ' player.URL (a second click finds the .m3u already renamed). Then no list is shown.
        Try
            System.IO.File.Move(sEntrada, sTemp)
        Catch ex As System.IO.IOException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim F As FrmLista = New FrmLista
        ' FrmLista receives this same player object, so actions there affect this form's playback.
        F.reproductor = player
        F.Show()

    End Sub

End Class
