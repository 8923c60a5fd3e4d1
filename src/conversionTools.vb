''' <summary>
''' Converts values between the forms the application stores and shows. Apostrophes are escaped as
''' &amp;#39; and restored, longs are left-padded, and booleans map to 1 and 0. Dates become compact
''' year-month-day-hour-minute-second strings and back, or dd/MM/yyyy and HH:mm:ss display text. The
''' two database date conversions catch any failure, show its message in a message box, then return
''' a fallback value instead of throwing.
''' </summary>
Module conversionTools

#Region "converti testo per tabella DB"

    'converte il testo per il database
    Public Function Convert_TextToDb(ByVal stringa As String) As String

        ' Every apostrophe becomes &#39;. A null string throws here.
        If stringa.Contains("'") Then

            Return stringa.Replace("'", "&#39;")

        Else

            Return stringa

        End If

    End Function

    'converte il testo dal database
    Public Function Convert_DbToText(ByVal stringa As String) As String

        ' This reverses Convert_TextToDb, so text that held a literal &#39; before storing comes
        ' back as an apostrophe.
        If stringa.Contains("&#39;") Then

            Return stringa.Replace("&#39;", "'")

        Else

            Return stringa

        End If

    End Function

#End Region

#Region "completa string numerica con zeri iniziali o altro carattere (NB il tipo numerico è long)"

    ''' <summary>
    ''' Prepends filler once for each character that num's text lacks of fill_len; for example num
    ''' 7, filler "0", fill_len 3 loops it = 1 to 2, giving "007". A minus sign counts toward the
    ''' length, so -7 gives "0-7", and a multi-character filler makes the result longer than
    ''' fill_len.
    ''' </summary>
    Public Function getStringFromInt(ByVal num As Long, ByVal filler As String, ByVal fill_len As Integer) As String

        'riempimento inizio stringa
        Dim stringa As String = CStr(num)

        If fill_len > 0 Then

            If stringa.Length < fill_len Then

                For it As Integer = stringa.Length To fill_len - 1

                    stringa = filler & stringa

                Next

                Return stringa

            Else

                ' Text already fill_len long or longer comes back unchanged, never truncated.
                Return CStr(num)

            End If

        Else

            Return CStr(num)

        End If

    End Function

#End Region

#Region "converti boolean in int e viceversa"

    'ho il numero e voglio il valore booleano
    Public Function getBooleanFromInt(ByVal num As Integer) As Boolean
        ' Any nonzero value, negatives included, counts as True.
        If num = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    'ho la condizione e voglio l'intero corrispondente
    Public Function getIntFromBoolean(ByVal condition As Boolean) As Integer
        If condition = True Then
            Return 1
        Else
            Return 0
        End If
    End Function

#End Region

#Region "converti data per tabella DB"

    ''' <summary>
    ''' Builds the database form by zero-padding day, month, hour, minute and second to two digits;
    ''' the year is appended unpadded, so only four-digit years give the 14 characters
    ''' DateConvert_DbToDate reads.
    ''' </summary>
    Public Function DateConvert_DateToDb(ByVal datetime As Date) As String

        Try
            Dim giorno As String = CStr(datetime.Day)
            If giorno.Length < 2 Then
                giorno = "0" & giorno
            End If
            Dim mese As String = CStr(datetime.Month)
            If mese.Length < 2 Then
                mese = "0" & mese
            End If
            Dim ora As String = CStr(datetime.Hour)
            If ora.Length < 2 Then
                ora = "0" & ora
            End If
            Dim minuti As String = CStr(datetime.Minute)
            If minuti.Length < 2 Then
                minuti = "0" & minuti
            End If
            Dim secondi As String = CStr(datetime.Second)
            If secondi.Length < 2 Then
                secondi = "0" & secondi
            End If
            Return datetime.Year & mese & giorno & ora & minuti & secondi
        Catch ex As Exception
            ' After showing the error, the method falls through and returns an empty string.
            MessageBox.Show(ex.Message)
        End Try

        Return ""

    End Function

    Public Function DateConvert_DbToDate(ByVal datetime_db As String) As Date
        Try
            ' Reads fixed positions: the year at 0 to 3, then month, day, hour, minute and second
            ' in two-character pairs; input shorter than 14 characters, non-numeric pairs or an
            ' impossible date throws into the Catch.
            Dim year As Integer = CInt(datetime_db.Substring(0, 4))
            Dim mese As Integer = CInt(datetime_db.Substring(4, 2))
            Dim giorno As Integer = CInt(datetime_db.Substring(6, 2))
            Dim ora As Integer = CInt(datetime_db.Substring(8, 2))
            Dim minuti As Integer = CInt(datetime_db.Substring(10, 2))
            Dim secondi As Integer = CInt(datetime_db.Substring(12, 2))
            Return New Date(year, mese, giorno, ora, minuti, secondi)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Any failure yields the current local time, which callers cannot tell apart from a
        ' genuine value.
        Return Now

    End Function

    Public Function DateConvert_getDateStringFromDateTime(ByVal datetime As Date) As String
        Dim giorno As String = CStr(datetime.Day)
        Dim mese As String = CStr(datetime.Month)
        If giorno.Length < 2 Then
            giorno = "0" & giorno
        End If
        If mese.Length < 2 Then
            mese = "0" & mese
        End If
        ' Day comes before month whatever the current culture, since the parts are joined by hand.
        Return giorno & "/" & mese & "/" & CStr(datetime.Year)
    End Function

    Public Function DateConvert_getTimeStringFromDateTime(ByVal datetime As Date) As String
        Dim ora As String = CStr(datetime.Hour)
        Dim minuti As String = CStr(datetime.Minute)
        Dim secondi As String = CStr(datetime.Second)
        If ora.Length < 2 Then
            ora = "0" & ora
        End If
        If minuti.Length < 2 Then
            minuti = "0" & minuti
        End If
        If secondi.Length < 2 Then
            secondi = "0" & secondi
        End If
        Return ora & ":" & minuti & ":" & secondi
    End Function

#End Region

End Module
