Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Presses the buttons of the window that the program starts, the default instance that Procesos writes to.
''' </summary>
Public Class NutzorTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own random temporary folder, so the files of one test never meet those of
    ''' another, and Dispose deletes the folder with everything in it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly rom As String = Path.Combine(folder, "game.rom")
    Private ReadOnly table As String = Path.Combine(folder, "tabla.tbl")
    Private ReadOnly window As Nutzor

    Public Sub New()
        Directory.CreateDirectory(folder)
        File.WriteAllBytes(rom, {&H78, &H78, &H41, &H42, &H43, &H44, &HA, &H42, &H41, &H0, &H99, &H41, &H42, &H0, &H7A, &H7A})
        File.WriteAllLines(table, {"41=A", "42=B", "4344=CD", "*0A", "/00"})
        ' Assigning Nothing to the My.Forms default instance disposes any earlier window, so the
        ' next read builds a fresh one with no state left from an earlier test.
        Global.Dragoon.My.MyProject.Forms.Nutzor = Nothing
        window = Global.Dragoon.My.MyProject.Forms.Nutzor
        ' Mono's dialogs would otherwise open in the folder of an earlier test, which is gone.
        For Each dialog As FileDialog In {window.abrir, window.tablaload, window.guardar}
            dialog.InitialDirectory = folder
        Next
        ' Button.PerformClick raises Click only when the button can be selected, which needs a
        ' visible form, so the window is shown before any test presses a button.
        window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clearing the default instance disposes this window before the folder it may still have
        ' open is deleted.
        Global.Dragoon.My.MyProject.Forms.Nutzor = Nothing
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' The answers are queued and the timer started before the click, because the click waits
    ''' inside a modal window until the timer answers it; the returned queue holds the answers no
    ''' window took.
    ''' </summary>
    Private Function Press(button As Button, ParamArray answers() As String) As Queue(Of String)
        Press = Answer(answers)
        button.PerformClick()
    End Function

    <Fact>
    Sub StartWaitsForARom()
        Assert.Equal("Esperando...", window.txtInfotabla.Text)
        Assert.False(window.Button1.Enabled)
    End Sub

    <Fact>
    Sub CargarRomShowsThePathAndDropsItWhenPressedAgain()
        Press(window.Button3, rom)
        Assert.Equal(rom, window.Caja_texto.Text)
        Assert.Equal("Rom lista", window.txtInfotabla.Text)
        Assert.True(window.Button1.Enabled)

        ' With a rom already loaded, a second press opens three windows in turn, answered OK,
        ' Cancel and OK, after which the path box is empty.
        Press(window.Button3, "OK", "Cancel", "OK")
        Assert.Equal("", window.Caja_texto.Text)
    End Sub

    <Fact>
    Sub CargarTablaIsReadyOrWaitsWhenCancelled()
        ' The file dialog is cancelled, and the window that follows is answered OK, so the info
        ' box keeps its starting text.
        Press(window.Ctabla1a, "Cancel", "OK")
        Assert.Equal("Esperando...", window.txtInfotabla.Text)
        Press(window.Ctabla1a, table)
        Assert.Equal("Tabla Lista", window.txtInfotabla.Text)
    End Sub

    <Fact>
    Sub CargarTablaReplacesTheOldTableWhateverItsLength()
        Dim longTable = Path.Combine(folder, "larga.tbl")
        ' The second load has only a blank line and 41=A, so the byte that showed as Z now shows
        ' as <99>, proving that no entry of the longer table survives.
        File.WriteAllLines(longTable, Enumerable.Repeat("99=Z", 1100))
        Press(window.Button3, rom)
        window.txtI.Text = "A"
        window.txtF.Text = "B"
        Press(window.Ctabla1a, longTable)
        window.Button1.PerformClick()
        Assert.Equal("Z", window.txtmostrar.Text)

        File.WriteAllLines(longTable, {"", "41=A"})
        Press(window.Ctabla1a, longTable)
        window.Button1.PerformClick()
        Assert.Equal("<99>", window.txtmostrar.Text)
    End Sub

    <Fact>
    Sub VisualizarDecodesCountsBytesAndDialogues()
        Press(window.Button3, rom)
        Press(window.Ctabla1a, table)
        window.txtI.Text = "2"
        window.txtF.Text = "F"
        window.Button1.PerformClick()
        ' Bytes that have no table entry appear as their hex value in angle brackets, as <99> and
        ' <7A>.
        Assert.Equal("ABCD" & vbCrLf & "BA<END>" & vbCrLf & vbCrLf & "<99>AB<END>" & vbCrLf & vbCrLf & "<7A>", window.txtmostrar.Text)
        Assert.Equal("10", window.txtcontar.Text)
        Assert.Equal("N°Diálogos: 2", window.txtInfotabla.Text)
        Assert.Equal(13, window.Progreso.Maximum)
        Assert.Equal(10, window.Progreso.Value)

        ' A later end address takes in one more byte, so the text now ends in <7A> twice.
        window.txtF.Text = "10"
        window.Button1.PerformClick()
        Assert.EndsWith("<7A><7A>", window.txtmostrar.Text)
    End Sub

    <Fact>
    Sub VisualizarShowsNothingWithoutATableOrWithTheStartAfterTheEnd()
        Press(window.Button3, rom)
        window.txtI.Text = "2"
        window.txtF.Text = "F"
        ' Without a table the click opens one message window, answered OK, and nothing is shown.
        Press(window.Button1, "OK")
        Assert.Equal("", window.txtmostrar.Text)

        Press(window.Ctabla1a, table)
        window.txtI.Text = "F"
        window.txtF.Text = "2"
        Press(window.Button1, "OK")
        Assert.Equal("", window.txtmostrar.Text)
    End Sub

    <Fact>
    Sub DumpearWritesTheShownText()
        Dim dump = Path.Combine(folder, "Dump.txt")
        window.txtmostrar.Text = "ABCD" & vbCrLf & "BA<END>"
        Press(window.Button2, dump)
        Assert.Equal(window.txtmostrar.Text, File.ReadAllText(dump))

        ' Holding the file open with FileShare.None makes the save fail, and the empty queue
        ' proves that the file dialog and both message windows took their answers.
        Using locked As New FileStream(dump, FileMode.Open, FileAccess.Read, FileShare.None)
            Assert.Empty(Press(window.Button2, dump, "OK", "OK"))
        End Using
    End Sub

    <Fact>
    Sub LimpiarPantallaClearsTheTextAndTheCount()
        window.txtI.Text = "F"
        window.txtF.Text = "2"
        window.txtmostrar.Text = "AB"
        window.txtcontar.Text = "2"
        window.Button4.PerformClick()
        Assert.Equal("", window.txtmostrar.Text)
        Assert.Equal("0", window.txtcontar.Text)
        Assert.Equal("Pantalla limpia", window.txtInfotabla.Text)
        Assert.Equal(0, window.Progreso.Maximum)
    End Sub

    <Fact>
    Sub AddressBoxesTakeHexDigitsAndBackspaceOnly()
        ' OnKeyPress is protected, so it is called by reflection to raise KeyPress as a typed key
        ' would.
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim blocked = {"g", "-", vbCr}
        For Each box In {window.txtI, window.txtF}
            For Each key In {"7", "a", "F", Chr(8)}.Concat(blocked)
                Dim press As New KeyPressEventArgs(key)
                onKeyPress.Invoke(box, {press})
                ' Handled is true only for the blocked keys, which the box refuses.
                Assert.Equal(blocked.Contains(key), press.Handled)
            Next
        Next
    End Sub
End Class
