''' <summary>
''' Loads, edits and saves a plain-text list stored beside the player's current file, under the same
''' name with a ".txt" extension. The caller must set reproductor before the form loads. Load reads
''' the text file, Editar toggles whether the box can be edited, and Cerrar saves the text if
''' editing was ever enabled, then moves the text file to the same name with ".m3u".
''' </summary>
Public Class FrmLista
    Public reproductor As WMPLib.WindowsMediaPlayerClass

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private archivoOrigen As String
    Private archivoNuevo As String

    ''' <summary>
    ''' Removes four characters starting at the last dot and appends pExtension, so "C:\x\list.m3u"
    ''' with ".txt" gives "C:\x\list.txt". The name needs a dot followed by at least three
    ''' characters, or Remove throws.
    ''' </summary>
    Public Function CambiarExtension(ByVal pArchivo As String, ByVal pExtension As String) As String
        Dim archivoNuevo As String
        archivoNuevo = pArchivo
        archivoNuevo = archivoNuevo.Remove(archivoNuevo.LastIndexOf("."), 4)
        archivoNuevo = archivoNuevo.Insert(archivoNuevo.Length, pExtension)
        Return archivoNuevo
    End Function

    Private Sub CmdEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEditar.Click
        If rtbLista.Enabled Then
            rtbLista.Enabled = False
        Else
            rtbLista.Enabled = True
            ' Tag is set only when editing is turned on, and it is never cleared, so Cerrar saves
            ' after any edit session.
            rtbLista.Tag = True
        End If
    End Sub

    Private Sub FrmLista_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        archivoOrigen = reproductor.URL
        archivoNuevo = CambiarExtension(archivoOrigen, ".txt")
        rtbLista.LoadFile(archivoNuevo, RichTextBoxStreamType.PlainText)
    End Sub

    Private Sub CmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCerrar.Click
        If CBool(rtbLista.Tag) Then
            rtbLista.SaveFile(archivoNuevo, RichTextBoxStreamType.PlainText)
        End If
        ' The ".txt" file takes the ".m3u" name, so the saved list replaces the path held in
        ' archivoOrigen.
        archivoOrigen = CambiarExtension(archivoNuevo, ".m3u")
        System.IO.File.Move(archivoNuevo, archivoOrigen)
        Me.Close()
    End Sub
End Class
