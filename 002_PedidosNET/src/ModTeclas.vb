''' <summary>
''' Filters keystrokes for WinForms text boxes that hold numbers, dates or times, and formats
''' numbers as strings with a fixed count of decimals. The Controlar routines take the character
''' code by reference, as a KeyPress handler supplies it. They set the code to 0 to swallow the key,
''' sometimes rewrite the box text and selection themselves, and can send a TAB on Enter to move
''' focus. The SetInCombo routines pick a ComboBox entry by scanning items of type Genericos.
''' ReplicateString supplies the zero padding used by the numeric filter and the formatters.
''' </summary>
Module ModTeclas


    ''' <summary>
    ''' Tab, Backspace, Enter and Escape count as accepted along with the digits 0 to 9; Asc looks
    ''' only at the first character.
    ''' </summary>
    Public Function EsTeclaNumerica(ByVal Car As String) As Boolean

        Dim KeyAscii As Integer

        KeyAscii = Asc(Car)

        Select Case KeyAscii
            Case 9, 8, 13, 27 : EsTeclaNumerica = True : Exit Function
        End Select

        If KeyAscii >= 48 And KeyAscii <= 57 Then EsTeclaNumerica = True : Exit Function

        EsTeclaNumerica = False

    End Function

    ''' <summary>
    ''' Decimales limits the digits after the point, ConBarra admits '/', and PermitirNegativos
    ''' admits '-' only into an empty box, so "-5" can be typed but "5-" cannot.
    ''' </summary>
    Public Sub ControlarTextoNum(ByRef Tx As System.Windows.Forms.TextBox, ByRef KeyAscii As Integer, Optional ByVal Decimales As Integer = 2, Optional ByVal EnviarTabEnENTER As Boolean = False, Optional ByVal ConBarra As Boolean = False, Optional ByVal PermitirNegativos As Boolean = False)

        Dim KeyAsciiOut As Boolean
        Dim Largo As Integer
        Dim txtImp As String
        Dim Pos As Integer
        Dim HuboTecleo As Boolean

        HuboTecleo = False

        Select Case KeyAscii

            Case 13, 27, 8, 9 : KeyAsciiOut = True

            Case 48, 49, 50, 51, 52, 53, 54, 55, 56, 57 : KeyAsciiOut = True : HuboTecleo = True

            ' A point is accepted only when decimals are allowed and the text has none yet; the
            ' branch below then handles it instead of typing it.
            Case 46 : If Decimales > 0 Then If InStr(1, Tx.Text, ".") = 0 Then KeyAsciiOut = True Else KeyAsciiOut = False Else KeyAsciiOut = False

            Case 47 : If ConBarra Then KeyAsciiOut = True

            Case 45 : If PermitirNegativos Then If Len(Tx.Text) = 0 Then KeyAsciiOut = True

            Case Else : KeyAsciiOut = False

        End Select

        ' Drops a digit once the decimal part is full. Example: "12.50" with 2 decimals gives Pos
        ' 3 and Largo 5. A digit typed with the caret at index 3, 4 or 5 is dropped, while the
        ' integer part can still grow.
        If HuboTecleo Then

            If Decimales > 0 Then
                txtImp = Tx.Text
                Largo = Len(txtImp)
                Pos = InStr(1, txtImp, ".")
                If Pos > 0 Then
                    If Decimales = (Largo - Pos) Then
                        If Tx.SelectionLength = 0 Then
                            If Tx.SelectionStart >= Pos Then
                                KeyAscii = 0
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

        End If

        If Not KeyAsciiOut Then
            KeyAscii = 0
        Else
            ' Instead of inserting the point, the text is completed with zeros, which are selected
            ' so typing overwrites them. With 2 decimals, "12" becomes "12.00" with start 3 and
            ' length 2, and an empty box becomes "0.00".
            If KeyAscii = 46 Then
                KeyAscii = 0
                If Tx.Text = "" Then
                    Tx.Text = "0." & ReplicateString("0", Decimales)
                    Tx.SelectionStart = 2
                    Tx.SelectionLength = Decimales


                Else
                    Largo = Len(Tx.Text)
                    Tx.Text = Tx.Text & "." & ReplicateString("0", Decimales)
                    Tx.SelectionStart = Largo + 1
                    Tx.SelectionLength = Decimales
                End If
            End If

            If KeyAscii = 13 Then
                If EnviarTabEnENTER Then
                    SendKeys.Send("{TAB}")
                End If
            End If


        End If


    End Sub

    ''' <summary>
    ''' Builds a day/month/year date while the user types, adding slashes and the current year
    ''' automatically; on Enter it rewrites any text IsDate accepts as dd/MM/yyyy.
    ''' </summary>
    Public Sub ControlarTextoFecha(ByRef Tx As System.Windows.Forms.TextBox, ByRef KeyAscii As Integer, Optional ByVal EnviarTabEnENTER As Boolean = False)

        Dim KeyAsciiOut As Boolean
        Dim Txt As String

        Dim TieneEnter As Boolean
        Dim TuvoTecleo As Boolean
        Dim Barra As String
        Dim Mes As String
        Dim Fec As Date
        Dim Anio As Integer

        Anio = Date.Now.Year
        If Anio < 2000 Then
            Anio = Anio + 2000
        End If

        TieneEnter = (KeyAscii = 13)
        TuvoTecleo = False

        Select Case KeyAscii

            Case 13, 27, 8, 9 : KeyAsciiOut = True

            Case 48 To 57 : KeyAsciiOut = True : TuvoTecleo = True

            Case 47
                ' A typed slash is kept only right after the day (length 2, caret at 2) or after
                ' the month (length 5, caret at 5).
                If Len(Tx.Text) = 2 Or Len(Tx.Text) = 5 Then
                    If Tx.SelectionStart = 2 Or Tx.SelectionStart = 5 Then
                        KeyAsciiOut = True
                    Else
                        KeyAsciiOut = False
                    End If
                Else
                    KeyAsciiOut = False
                End If

                ' After the month, the slash is replaced by "/" plus the current year, with the
                ' year selected for overwriting.
                If KeyAsciiOut And Tx.SelectionStart = 5 Then
                    Tx.Text = Tx.Text & "/" & Anio
                    Tx.SelectionStart = 6
                    Tx.SelectionLength = 4
                    KeyAscii = 0
                    Exit Sub
                End If

            Case Else : KeyAsciiOut = False

        End Select

        If Not KeyAsciiOut Then
            KeyAscii = 0
            Exit Sub
        End If

        If TuvoTecleo Then

            ' A complete 10-character date takes no more digits unless part of it is selected.
            If Len(Tx.Text) = 10 And Tx.SelectionLength = 0 Then
                KeyAscii = 0
                Exit Sub
            End If

        End If

        If TuvoTecleo Then

            Barra = Chr(KeyAscii)

            Select Case Len(Tx.Text)

                ' The second day digit is appended here: "1" then "5" gives "15/", while "4" then
                ' "2" gives 42, which is over 31, so the box is cleared.
                Case 1
                    Tx.Text = Tx.Text & Barra
                    If Val(Tx.Text) > 31 Then
                        Tx.Text = ""
                        KeyAscii = 0
                        Exit Sub
                    Else
                        Tx.Text = Tx.Text & "/"
                        Tx.SelectionStart = Len(Tx.Text)
                        KeyAscii = 0
                    End If

                ' A first month digit of 2 to 9 can only be a one-digit month, so "15/" plus "7"
                ' gives "15/07/" and the year. A 0 or 1 is typed normally.
                Case 3
                    If Val(Barra) > 1 Then
                        Tx.Text = Tx.Text & "0" & Barra & "/" & Anio
                        Tx.SelectionStart = 6
                        Tx.SelectionLength = 4
                        KeyAscii = 0
                    End If

                ' The second month digit completes the month. Above 12, only "dd/" is kept;
                ' otherwise the year is appended and selected.
                Case 4
                    Tx.Text = Tx.Text & Barra
                    Mes = Mid(Tx.Text, 4, 2)
                    If Val(Mes) > 12 Then
                        Tx.Text = Mid(Tx.Text, 1, 3)
                        Tx.SelectionStart = Len(Tx.Text)
                        KeyAscii = 0
                        Exit Sub
                    Else
                        Tx.Text = Tx.Text & "/" & Anio
                        Tx.SelectionStart = 6
                        Tx.SelectionLength = 4
                        KeyAscii = 0
                    End If
            End Select

        End If

        If TieneEnter Then
            Txt = Tx.Text

            ' IsDate and CDate follow the current culture, and the result is rewritten with padded
            ' day and month and a four-digit year.
            If IsDate(Txt) Then
                Fec = CDate(Txt)
                Txt = Fec.ToString("dd/MM/yyyy")
                Tx.Text = Txt
            End If

            If EnviarTabEnENTER Then
                SendKeys.Send("{TAB}")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Truncates to two decimals rather than rounding. A comma separator becomes a point, "00" is
    ''' appended, and the text is cut two places after the point: 5 gives "5.00", "3,1" gives
    ''' "3.10", 2.567 gives "2.56".
    ''' </summary>
    Public Function FormatoNumero(ByVal Nro As Object) As String

        Dim Txt As String
        Dim ImpNro As Double
        Dim Pos As Integer

        Txt = Nro
        Txt = Replace(Txt, ",", ".")
        ImpNro = 0

        Pos = InStr(1, Txt, ".")

        If Pos = 0 Then
            Txt = Txt & ".00"

            FormatoNumero = Txt
            Exit Function
        End If

        Txt = Txt & "00"
        Txt = Mid(Txt, 1, Pos + 2)
        FormatoNumero = Txt

    End Function

    ''' <summary>
    ''' Uses the same truncation with a chosen count of decimals; with 0 the point is removed, so
    ''' 7.9 gives "7".
    ''' </summary>
    Public Function FormatoNumeroDec(ByVal Nro As Double, Optional ByVal Decimales As Integer = 2) As String

        Dim Txt As String
        Dim ImpNro As Double
        Dim Pos As Integer

        Txt = Nro
        Txt = Replace(Txt, ",", ".")
        ImpNro = 0

        Pos = InStr(1, Txt, ".")

        If Pos = 0 Then

            Txt = Txt & "." & ReplicateString("0", Decimales)
            If Decimales = 0 Then
                Txt = Replace(Txt, ".", "")
            End If
            FormatoNumeroDec = Txt
            Exit Function
        End If

        Txt = Txt & ReplicateString("0", Decimales)
        Txt = Mid(Txt, 1, Pos + Decimales)

        If Decimales = 0 Then
            Txt = Replace(Txt, ".", "")
        End If
        FormatoNumeroDec = Txt

    End Function

    ''' <summary>
    ''' Builds an hh:mm time while the user types. Hours must be 0 to 23 and minutes 0 to 59, and
    ''' ":00" is appended after the hour with the minutes selected for overwriting.
    ''' </summary>
    Public Sub ControlarTextoHora(ByRef Tx As System.Windows.Forms.TextBox, ByRef KeyAscii As Integer, Optional ByVal EnviarTabEnENTER As Boolean = False)

        Dim KeyAsciiOut As Boolean
        Dim Txt As String

        Dim TieneEnter As Boolean
        Dim TuvoTecleo As Boolean
        Dim Barra As String

        Dim TxtSegundos As String
        Dim Segundos As String

        TieneEnter = (KeyAscii = 13)
        TuvoTecleo = False
        Segundos = ""
        Barra = ""

        Select Case KeyAscii

            Case 13, 27, 8, 9 : KeyAsciiOut = True

            Case 48 To 57 : KeyAsciiOut = True : TuvoTecleo = True : Segundos = Chr(KeyAscii)

            Case 58

                ' A colon typed anywhere else keeps KeyAsciiOut False and is dropped.
                If Tx.SelectionStart = 2 And Tx.SelectionLength = 0 Then

                    Tx.Text = Tx.Text & ":00"
                    Tx.SelectionStart = 3
                    Tx.SelectionLength = 2
                    KeyAscii = 0
                    Exit Sub

                End If

            Case Else : KeyAsciiOut = False

        End Select
        ' Enter with EnviarTabEnENTER queues a TAB and skips every check below.
        If KeyAscii = 13 And EnviarTabEnENTER Then
            SendKeys.Send("{TAB}")

        ElseIf Not KeyAsciiOut Then
            KeyAscii = 0

        ElseIf TuvoTecleo Then

            If Len(Tx.Text) = 5 And Tx.SelectionLength = 0 Then
                KeyAscii = 0
                Exit Sub
            End If

            ' When the minutes are selected, the first minute digit must be 0 to 5.
            If Len(Tx.Text) = 5 And Tx.SelectionLength = 2 Then
                If Val(Segundos) > 5 Then
                    KeyAscii = 0
                    Exit Sub
                End If
            End If

            Select Case Len(Tx.Text)

                Case 0
                    ' An hour cannot start with 3 to 9.
                    If Val(Segundos) > 2 Then
                        Tx.Text = ""
                        KeyAscii = 0
                    End If

                Case 1
                    ' With "2" then "4" the hour 24 is dropped, while "1" then "4" gives "14:00"
                    ' with "00" selected.
                    Txt = Tx.Text & Segundos
                    If Val(Txt) > 23 Then
                        KeyAscii = 0
                    Else
                        Tx.Text = Txt & ":00"
                        Tx.SelectionStart = 3
                        Tx.SelectionLength = 2
                        KeyAscii = 0
                    End If

                Case 3
                    If Val(Segundos) > 5 Then
                        Tx.SelectionStart = 3
                        Tx.SelectionLength = 2
                        KeyAscii = 0
                    End If

                Case 4
                    ' The previous minute digit is combined with the new one, and values above 59
                    ' are dropped.
                    TxtSegundos = Right(Tx.Text, 1) & Segundos
                    If Val(TxtSegundos) > 59 Then
                        KeyAscii = 0
                    End If
            End Select


        End If

    End Sub

    ''' <summary>
    ''' Repeats Source by filling a run of spaces: ("0", 3) gives "000", and 0 times gives an empty
    ''' string.
    ''' </summary>
    Public Function ReplicateString(Source As String, Times As Long) As String
        Return Replace(Space(Times), " ", Source)
    End Function

    Public Sub EnviarTab()

        SendKeys.Send("{TAB}")

    End Sub

    ''' <summary>
    ''' Selects the first entry whose Codigo equals Cod, reading the DataSource as a List(Of
    ''' Genericos); if nothing matches, the selection is unchanged.
    ''' </summary>
    Public Sub SetInComboNum(ByRef Cbo As System.Windows.Forms.ComboBox, ByVal Cod As Long)

        Dim LL As New System.Collections.Generic.List(Of Genericos)
        Dim i As Integer

        LL = Cbo.DataSource

        For i = 0 To LL.Count - 1
            If LL(i).Codigo = Cod Then
                Cbo.SelectedIndex = i
                Exit For
            End If
        Next

    End Sub
    Public Sub SetInComboTexto(ByRef Cbo As System.Windows.Forms.ComboBox, ByVal Texto As String)

        Dim LL As New System.Collections.Generic.List(Of Genericos)
        Dim i As Integer

        LL = Cbo.DataSource

        For i = 0 To LL.Count - 1
            If UCase(LL(i).Descripcion) = UCase(Texto) Then
                Cbo.SelectedIndex = i
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Selects the first item whose description starts with Texto, ignoring case; this walks
    ''' Cbo.Items, and an empty Texto matches the first item.
    ''' </summary>
    Public Sub SetInComboTextoParcial(ByRef Cbo As System.Windows.Forms.ComboBox, ByVal Texto As String)

        Dim LL As New System.Collections.Generic.List(Of Genericos)
        Dim i As Integer
        Dim TextoDB As String

        LL = Cbo.DataSource
        TextoDB = ""

        For i = 0 To Cbo.Items.Count - 1
            TextoDB = CType(Cbo.Items(i), Genericos).Descripcion

            ' Shorter descriptions are skipped because Mid would return the whole shorter string,
            ' which would let a longer Texto match it.
            If Not Len(Texto) > Len(TextoDB) Then
                If Mid(UCase(TextoDB), 1, Len(Texto)) = UCase(Texto) Then
                    Cbo.SelectedIndex = i
                    Exit For
                End If
            End If
        Next

    End Sub

End Module
