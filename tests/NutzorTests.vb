Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Presses the buttons of the window that the program starts, the default instance that Procesos writes to.
''' </summary>
Public Class NutzorTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly rom As String = Path.Combine(folder, "game.rom")
    Private ReadOnly table As String = Path.Combine(folder, "tabla.tbl")
    Private ReadOnly window As Nutzor

    Public Sub New()
        Directory.CreateDirectory(folder)
        File.WriteAllBytes(rom, {&H78, &H78, &H41, &H42, &H43, &H44, &HA, &H42, &H41, &H0, &H99, &H41, &H42, &H0, &H7A, &H7A})
        File.WriteAllLines(table, {"41=A", "42=B", "4344=CD", "*0A", "/00"})
        Global.Dragoon.My.MyProject.Forms.Nutzor = Nothing
        window = Global.Dragoon.My.MyProject.Forms.Nutzor
        window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Global.Dragoon.My.MyProject.Forms.Nutzor = Nothing
        Directory.Delete(folder, True)
    End Sub

    Private Sub Press(button As Button, ParamArray answers() As String)
        Answer(answers)
        button.PerformClick()
    End Sub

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

        Press(window.Button3, "OK", "Cancel", "OK")
        Assert.Equal("", window.Caja_texto.Text)
    End Sub

    <Fact>
    Sub CargarTablaIsReadyOrWaitsWhenCancelled()
        Press(window.Ctabla1a, "Cancel", "OK")
        Assert.Equal("Esperando...", window.txtInfotabla.Text)
        Press(window.Ctabla1a, table)
        Assert.Equal("Tabla Lista", window.txtInfotabla.Text)
    End Sub

    <Fact>
    Sub VisualizarDecodesCountsBytesAndDialogues()
        Press(window.Button3, rom)
        Press(window.Ctabla1a, table)
        window.txtI.Text = "2"
        window.txtF.Text = "F"
        window.Button1.PerformClick()
        Assert.Equal("ABCD" & vbCrLf & "BA<END>" & vbCrLf & vbCrLf & "<99>AB<END>" & vbCrLf & vbCrLf & "<7A>", window.txtmostrar.Text)
        Assert.Equal("10", window.txtcontar.Text)
        Assert.Equal("N°Diálogos: 2", window.txtInfotabla.Text)
        Assert.Equal(13, window.Progreso.Maximum)
        Assert.Equal(10, window.Progreso.Value)
    End Sub

    <Fact>
    Sub VisualizarShowsNothingWithoutATableOrWithTheStartAfterTheEnd()
        Press(window.Button3, rom)
        window.txtI.Text = "2"
        window.txtF.Text = "F"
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
    End Sub

    <Fact>
    Sub LimpiarPantallaClearsTheTextAndTheCount()
        window.txtmostrar.Text = "AB"
        window.txtcontar.Text = "2"
        window.Button4.PerformClick()
        Assert.Equal("", window.txtmostrar.Text)
        Assert.Equal("0", window.txtcontar.Text)
        Assert.Equal("Pantalla limpia", window.txtInfotabla.Text)
    End Sub

    <Fact>
    Sub AddressBoxesTakeHexDigitsAndBackspaceOnly()
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim blocked = {"g", "-", vbCr}
        For Each box In {window.txtI, window.txtF}
            For Each key In {"7", "a", "F", Chr(8)}.Concat(blocked)
                Dim press As New KeyPressEventArgs(key)
                onKeyPress.Invoke(box, {press})
                Assert.Equal(blocked.Contains(key), press.Handled)
            Next
        Next
    End Sub
End Class
