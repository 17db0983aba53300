Module Procesos
    ''' <summary>
    ''' Running count of table matches in the last Visualizar call. It is reset to 0 at the start of
    ''' each call and shown in txtcontar after every match.
    ''' </summary>
    Dim contador As Integer
    ''' <summary>
    ''' Table keys: hex text for one byte or a byte pair. cadena_value2 holds the replacement text
    ''' at the same index, and Loadtable resizes both arrays to the table's line count.
    ''' </summary>
    Dim cadena_value1(1000) As String
    Dim cadena_value2(1000) As String
    ''' <summary>
    ''' Holds the bytes read by Visualizar at indexes 0 to Length, so Length can be at most 900000.
    ''' </summary>
    Dim cadena_global(900000) As Byte
    ''' <summary>
    ''' Reads Length+1 bytes from file Caja_texto, starting at zero-based offset code. It turns each
    ''' byte or byte pair into table text, updates the counters on Nutzor and returns the joined
    ''' text.
    ''' </summary>
    Function Visualizar(ByVal code As Long, ByVal Caja_texto As String, ByVal Length As Integer) As String
        Dim Bit1, Bit2 As Byte
        Dim dialogos As String
        Dim ArchivoSec, k, n, conta, contar As Integer
        Dim Bite1, Bite2 As String
        Dim iterador As Integer
        Dim cadena_temp() As Byte
        Dim total_hex() As String
        Dim tamano As Long
        With Nutzor

            ' ReDim(Length) gives indexes 0 to Length, which is Length+1 slots.
            ReDim cadena_temp(Length)
            ReDim total_hex(Length)
            ArchivoSec = FreeFile()
            contador = 0
            FileOpen(ArchivoSec, Caja_texto, OpenMode.Binary)
            tamano = LOF(ArchivoSec)
            For conta = 0 To Length
                ' Binary-mode record positions are 1-based, so code is a zero-based file offset.
                ' The loop reads Length+1 bytes so that the pair lookup still has a following byte
                ' at the last position. Bytes past the end of the file stay 0.
                If code < tamano Then FileGet(ArchivoSec, cadena_temp(conta), code + 1)
                code = code + 1
                cadena_global(conta) = cadena_temp(conta)
            Next
            FileClose(ArchivoSec)
            Dim par_hex As String
            For k = 0 To Length - 1
                Bit1 = cadena_global(k)
                ' Hex returns uppercase digits without padding, so byte 10 becomes "A" and is
                ' padded to "0A". Bytes 0x12 and 0x0A give par_hex "120A", so table keys must be
                ' two or four uppercase hex digits.
                Bite1 = Hex(Bit1)
                Bit2 = cadena_global(k + 1)
                Bite2 = Hex(Bit2)
                If Len(Bite1) = 1 Then
                    Bite1 = "0" + Bite1
                End If
                If Len(Bite2) = 1 Then
                    Bite2 = "0" + Bite2
                End If
                par_hex = Bite1 + Bite2

                ' Entries are tried in table order, and the first one matching either the single
                ' byte or the byte pair wins.
                For n = 0 To UBound(cadena_value1)
                    If Bite1 = cadena_value1(n) Then
                        total_hex(k) = cadena_value2(n)
                        contador = contador + 1
                        .txtcontar.Text = CStr(contador)
                        Exit For
                    Else
                        If Bite1 <> cadena_value1(n) Then
                            ' Unmatched bytes fall back to "<XX>". Each later entry that fails
                            ' rewrites the same fallback until some entry matches.
                            total_hex(k) = "<" & Bite1 & ">"
                        End If
                    End If
                    If par_hex = cadena_value1(n) Then
                        total_hex(k) = cadena_value2(n)
                        ' Changing the loop variable skips the pair's second byte. For a pair
                        ' matched at k=4, the result goes in total_hex(4), k becomes 5 and Next
                        ' moves to 6. Slot 5 stays Nothing and adds nothing to the output.
                        k = k + 1
                        contador = contador + 1
                        .txtcontar.Text = CStr(contador)
                        Exit For
                    End If
                Next
                Bite1 = ""

            Next
            contar = 0
            For iterador = 0 To Length - 1
                ' Counts the end markers that Loadtable builds from "/" lines.
                If total_hex(iterador) = "<END>" & vbCrLf & vbCrLf Then
                    contar = contar + 1
                End If
                dialogos = dialogos & total_hex(iterador)
                .txtInfotabla.Text = "N°Diálogos: " & CStr(contar)
            Next
        End With
        Visualizar = dialogos

    End Function
    ''' <summary>
    ''' Lets the user pick a table file and rebuilds both key/value arrays from its lines.
    ''' </summary>
    Sub Loadtable()
        Dim TablaLeeR As String
        Dim Tablafich As String
        Dim TablaSec, index As Integer
        With Nutzor
            TablaSec = FreeFile()
            .tablaload.ShowDialog()
            Tablafich = .tablaload.FileName
            ' An empty file name keeps the previously loaded table unchanged.
            If Tablafich = "" Then
                MsgBox("Por favor piense bien qué clase de Tabla va a usar")
                .txtInfotabla.Text = "Esperando..."
            Else
                FileOpen(TablaSec, Tablafich, OpenMode.Input)
                .txtInfotabla.Text = "Tabla Lista"
                ' A new table replaces the old one, and the slots grow with its lines.
                ReDim cadena_value1(0), cadena_value2(0)
                Do While Not EOF(TablaSec)
                    TablaLeeR = LineInput(TablaSec)
                    ReDim Preserve cadena_value1(index), cadena_value2(index)
                    If InStr(1, TablaLeeR, "=") > 0 Then
                        ' The text is split at the first "=" only, so the value may contain "=".
                        ' For example, "0A=x=y" gives InStr 3, key "0A" and value Len 6−3=3, which
                        ' is "x=y".
                        cadena_value1(index) = Microsoft.VisualBasic.Left(TablaLeeR, InStr(TablaLeeR, "=") - 1)
                        cadena_value2(index) = Microsoft.VisualBasic.Right(TablaLeeR, Len(TablaLeeR) - InStr(TablaLeeR, "="))
                    End If

                    ' The "/" and "*" checks run after the "=" split and overwrite it. The key
                    ' becomes everything after the first character.
                    If Microsoft.VisualBasic.Left(TablaLeeR, 1) = "/" Then
                        cadena_value1(index) = Microsoft.VisualBasic.Right(TablaLeeR, Len(TablaLeeR) - 1)
                        cadena_value2(index) = "<END>" & vbCrLf & vbCrLf
                    End If
                    If Microsoft.VisualBasic.Left(TablaLeeR, 1) = "*" Then
                        cadena_value1(index) = Microsoft.VisualBasic.Right(TablaLeeR, Len(TablaLeeR) - 1)
                        cadena_value2(index) = vbCrLf
                    End If
                    index = index + 1
                Loop
                FileClose(TablaSec)
            End If
        End With
    End Sub
End Module
