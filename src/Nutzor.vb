' Windows Forms window that loads a ROM file, reads a hex start and end address, and shows the
' text that Visualizar returns for that range, with a button to save the shown text to a file.
' Button3 sets the ROM path in Caja_texto and enables Button1. Button1 then needs both that path
' and a table file name before it reads the range. Changes to txtcontar move the progress bar.
' Both address boxes accept only hex digits, and Enter in them moves focus on. File number 1 is
' shared by the close in Button3 and the save in Button2.
Imports Dragoon.Procesos
Public Class Nutzor

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A ROM already loaded is dropped first: the path is cleared and file number 1 is closed,
        ' and then the dialog opens again anyway.
        If abrir.FileName <> "" Then
            MsgBox("Ya hay una Rom cargada, ahora ha sido cerrada, intente nuevamente")
            abrir.FileName = ""
            FileClose(1)
            Caja_texto.Text = ""
        End If
        abrir.ShowDialog()
        ' An empty file name after the dialog is treated as nothing picked, so Button1 keeps its
        ' state.
        If abrir.FileName = "" Then
            MsgBox("Por favor carga una ROM en memoria nuevamente")
        Else
            Caja_texto.Text = abrir.FileName
            If Caja_texto.Text <> "" Then
                Button1.Enabled = True
            End If
            If Caja_texto.Text <> "" Then
                txtInfotabla.Text = "Rom lista"
            End If
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim inicio As Long, fin As Long
        Dim bytesaleer As Int32
        If Caja_texto.Text = "" Then
            MsgBox("¡¡¡Por favor, necesita tener una ROM en memoria!!!")
        ElseIf tablaload.FileName = "" Then
            MsgBox("¡¡Error, necesita tener una TABLA cargada en memoria!!!")
        Else
            ' Val reads the box as hex through the "&H" prefix. For example, "1A0" gives 416 and
            ' "200" gives 512, so 96 bytes are requested.
            inicio = Val("&H" & txtI.Text)
            fin = Val("&H" & txtF.Text)
            If inicio > fin Then
                MsgBox("La dirección inicial no puede ser mayor que la final =)")
            Else
                ' Equal addresses give a count of 0.
                bytesaleer = fin - inicio
                txtmostrar.Text = Visualizar(inicio, Caja_texto.Text, bytesaleer)
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancelling the dialog leaves without writing anything.
        If guardar.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Any error while writing jumps to l99, which tells the user.
        On Error GoTo l99
        Dim lista As String
        lista = txtmostrar.Text
        If guardar.FileName <> "" Then
            ' Output mode creates or overwrites the file, and Print writes the text without adding
            ' a line break.
            FileOpen(1, guardar.FileName, OpenMode.Output)
            Print(1, lista)
            FileClose(1)
        End If
l99:
        ' Normal flow also falls through this label, and in that case Err.Number is 0.
        If Err.Number <> 0 Then
            MsgBox("No se pudo guardar el texto: " & Err.Description)
        End If
    End Sub

    Private Sub Nutzor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtInfotabla.Text = "Esperando..."
        If Caja_texto.Text = "" Then
            Button1.Enabled = False
        End If
    End Sub

    Private Sub Ctabla1a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ctabla1a.Click
        Procesos.Loadtable()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        txtmostrar.Text = ""
        ' Setting the counter raises its TextChanged event, which moves the bar back to 0 when the
        ' range is positive.
        txtcontar.Text = 0
        txtInfotabla.Text = "Pantalla limpia"
    End Sub

    Private Sub txtcontar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcontar.TextChanged
        Dim inicio As Long, fin As Long, bytesaleer As Long

        inicio = Val("&H" & txtI.Text)
        fin = Val("&H" & txtF.Text)
        bytesaleer = fin - inicio
        ' Maximum is worked out again from the address boxes on every change, so later edits to
        ' them take effect. A start after the end gives 0.
        Progreso.Maximum = Math.Max(bytesaleer, 0)
        ' txtcontar is read as decimal, without "&H". For start 100 and end 180 the maximum is
        ' 128, and a counter of "64" puts the bar at 64. A counter at or above the maximum leaves
        ' the bar where it was.
        If Val(txtcontar.Text) < bytesaleer Then
            Progreso.Value = Val(txtcontar.Text)
        End If
    End Sub

    Private Sub txtI_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtI.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Tabula runs first, so Enter becomes 0 here and is swallowed after it sends Tab.
        Tabula(KeyAscii)

        ' Backspace passes, and any other key that is not a hex digit is blocked.
        If KeyAscii <> System.Windows.Forms.Keys.Back Then
            If InStr("0123456789ABCDEFabcdef", Chr(KeyAscii)) = 0 Then
                KeyAscii = 0
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        ' A key code of 0 marks the key as handled, so the character never reaches the box.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Sub Tabula(ByRef KeyAscii As Short)
        ' The Enter and Back key codes, 13 and 8, equal the character codes for carriage return
        ' and backspace, so they can be compared with Asc of KeyChar.
        If (KeyAscii = System.Windows.Forms.Keys.Enter) Then
            System.Windows.Forms.SendKeys.SendWait("{TAB}")
            KeyAscii = 0
        End If
    End Sub

    Private Sub txtF_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtF.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Tabula(KeyAscii)

        ' Same hex-only filter as the start address box.
        If KeyAscii <> System.Windows.Forms.Keys.Back Then
            If InStr("0123456789ABCDEFabcdef", Chr(KeyAscii)) = 0 Then
                KeyAscii = 0
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

End Class
