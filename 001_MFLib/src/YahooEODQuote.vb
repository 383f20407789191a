Imports System.Net
Imports System.IO

''' <summary>
''' Fetches quotes from the finance service's CSV endpoints and turns the date formats it returns
''' into Date values.
''' </summary>
Friend Class YahooEODQuote
    Public Function TodayQuote(ByVal SymbolName As String) As Quote

        ' Open a stream and read today's quote
        Dim wrq As WebRequest
        Dim wrs As WebResponse
        Dim sr As StreamReader
        Dim s As String
        Dim s2() As String
        Dim s3(2) As String

        Try
            wrq = WebRequest.Create("http://finance.yahoo.com/d/quotes.csv?s=" & SymbolName & "&f=d1ohgl1v")

            wrs = wrq.GetResponse()

            sr = New StreamReader(wrs.GetResponseStream())
            s = sr.ReadToEnd()
            wrs.Close()

            ' Quotes and line breaks are removed before splitting, so the fields come back in the
            ' order of the f= letters, with the date in field 0.
            s2 = Split(Replace(Replace(Replace(s, """", ""), vbCr, ""), vbLf, ""), ",")

            s3 = Split(s2(0), "/", ,)

            ' The m/d/yyyy date is rebuilt day first, so "10/13/2000" is passed as "13/10/2000".
            TodayQuote = New Quote(s3(1) & "/" & s3(0) & "/" & s3(2), s2(1), s2(2), s2(3), s2(4), 0.0, s2(5))

        Catch ex As Exception
            ' Any failure is rethrown with the original kept as the inner exception.
            Throw New Exception("Error:" & ex.Message(), ex)
        End Try

    End Function

    Public Function GetQuoteRange(ByVal SymbolName As String, ByVal StartDate As Date, ByVal EndDate As Date, _
     Optional ByVal AdjustSplits As Boolean = True) As Quote()

        Dim OutQ() As Quote
        Dim q() As Quote
        Dim s As String, s2() As String, s4() As String
        Dim i As Integer, j As Integer
        Dim k As Integer
        Dim m As Integer
        Dim breakout As Boolean = False

        Dim req As HttpWebRequest
        Dim sr As StreamReader
        Dim resp As HttpWebResponse

        ' Try to get a range of quotes from Yahoo
        ' Quotes are in csv format, and are delivered in reverse chrono order
        Try
            Do While Not breakout
                ' Months in the URL are zero-based, so March is sent as 2.
                req = WebRequest.Create("http://ichart.finance.yahoo.com/table.csv?s=" & SymbolName & "&d=" & EndDate.Month() - 1 & "&e=" & EndDate.Day() & _
                 "&f=" & EndDate.Year() & "&g=d&a=" & StartDate.Month() - 1 & "&b=" & StartDate.Day() & "&c=" & StartDate.Year() & "&ignore=.csv")

                resp = req.GetResponse()

                sr = New StreamReader(resp.GetResponseStream())
                s = sr.ReadToEnd()
                resp.Close()

                ' Break the quote string into lines; ignore the title line
                ' Also ignore the last line which always seem s empty
                i = 1
                s2 = Split(Replace(s, vbCr, ""), vbLf)

                ' Only responses with at least one data row are used. The header and the trailing
                ' empty line account for the other two entries.
                If s2.Length - 3 >= 0 Then

                    ' This holds one slot per data row. Five lines give three rows, q(0) to q(2).
                    ReDim q(s2.Length - 3)

                    ' Starting at 1 skips the header, and stopping at Length - 2 skips the
                    ' trailing empty line.
                    For j = 1 To s2.Length - 2

                        ' Break each line into elements
                        ' Insert them into the q array

                        s4 = Split(s2(j), ",")

                        ' Keep the quotes from the start date on; the first quote in the next batch,
                        ' the same as the last quote of the previous batch, is left out when merging

                        If FixDateMod(s4(0)) >= StartDate Then   ' In the range, good

                            ' Column 6 is used in place of column 4 when adjusting for splits, and
                            ' open, high and low are scaled by the same factor.
                            If AdjustSplits = True Then ' Adjust OHLC quotes for splits
                                q(i - 1) = New Quote(FixDateMod(s4(0)), s4(1) * s4(6) / s4(4), s4(2) * s4(6) / s4(4), s4(3) * s4(6) / s4(4), s4(6), 0.0, s4(5))
                            Else
                                q(i - 1) = New Quote(FixDateMod(s4(0)), s4(1), s4(2), s4(3), s4(4), 0.0, s4(5))
                            End If

                            i = i + 1
                        Else    ' Skip a quote before the start date
                            If q.Length > 0 Then
                                ' A skipped row drops one slot, so the filled quotes still run to
                                ' the end of q.
                                ReDim Preserve q(q.Length - 2)
                            End If
                        End If

                    Next

                End If

                If Not q Is Nothing Then    ' A quote array was created

                    If Not OutQ Is Nothing Then
                        For k = 0 To OutQ.Length - 1 Step 1
                            ' Stops when the batch's second quote is already held, or when the
                            ' batch has at most one quote.
                            If q.Length > 1 Then    ' Make sure we don't get stuck in a loop
                                If q(1).QDate = OutQ(k).QDate Then   ' Hey, we already have this quote...
                                    breakout = True
                                End If
                            Else
                                breakout = True ' Stop the loop if there are no more quotes
                                Exit For
                            End If
                        Next
                    End If

                    If breakout = False Then

                        If OutQ Is Nothing Then ' Set up the quote array

                            ReDim OutQ(q.Length - 1)

                            Array.Copy(q, OutQ, q.Length)

                        Else    ' Add this set of (older) quotes to the array

                            ' temp refers to the previous array, so it keeps the old quotes
                            ' after OutQ is redimensioned below.
                            Dim temp() As Quote = OutQ

                            ' This leaves one fewer slot than the two arrays hold, because q(0)
                            ' repeats the last quote already held. With 10 held and 5 new, the
                            ' result has 14 elements.
                            ReDim OutQ(q.Length - 1 + OutQ.Length - 1)

                            For m = 0 To temp.Length - 1 Step 1
                                OutQ(m) = temp(m)
                            Next

                            For m = 1 To q.Length - 1 Step 1
                                ' Starting m at 1 leaves out q(0), and writing begins at index
                                ' temp.Length.
                                OutQ(m + temp.Length - 1) = q(m)
                            Next

                        End If

                    End If

                    ' The next request ends at the oldest date so far, so its first row overlaps
                    ' this batch.
                    EndDate = OutQ(OutQ.Length - 1).QDate   ' Get all the quotes back to StartDate

                Else

                    breakout = True

                End If

            Loop

            GetQuoteRange = OutQ

        Catch ex As WebException

            ' Only web errors return Nothing; other exceptions propagate.
            GetQuoteRange = Nothing

        End Try

    End Function

    Public Function DelayedQuote(ByVal SymbolName As String) As Quote

        ' Get a quote of the chosen stock
        ' Live for trading apps, delayed for simulation
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse
        Dim sr As StreamReader
        Dim s As String
        Dim s2() As String
        Dim s4() As String

        ' Get a quote of the chosen stock
        Try

            request = WebRequest.Create("http://download.finance.yahoo.com/d/quotes.csv?s=" & SymbolName & "&f=sl1d1t1c1ohgv&e=.csv")

            response = request.GetResponse()

            sr = New StreamReader(response.GetResponseStream())
            s = sr.ReadToEnd()
            response.Close()

            s2 = Split(Replace(s, vbCr, ""), vbLf)
            s4 = Split(s2(0), ",")

            ' A quote without a date is returned as Nothing.
            If s4(2).IndexOf("N/A") < 0 Then

                ' Missing open, high or low values fall back to the last price in field 1.
                If s4(5) = "N/A" Then s4(5) = s4(1)
                If s4(6) = "N/A" Then s4(6) = s4(1)
                If s4(7) = "N/A" Then s4(7) = s4(1)
                DelayedQuote = New Quote(FixDateMod(s4(2)), s4(5), s4(6), s4(7), s4(1), 0.0, s4(8))

            Else

                DelayedQuote = Nothing

            End If

        Catch ex As WebException

            DelayedQuote = Nothing

        End Try

    End Function

    Private Function FixDateMod(ByVal datefix As String) As Date
        'Returns a date object are extracting out dates from csv's and other weird formats

        ' Two cases
        ' Responses with a date include the day of the week (3 letter abbrev)
        ' Historical bid/ask includes only day-month-yr (non-standard)
        ' Eg, 13-Oct-2000
        ' Responses also sometimes zero-pad the date

        Dim dArray() As String

        datefix = datefix.Replace("""", "")

        ' A slash at index 4 means the year comes first.
        If datefix.IndexOf("/") > 0 Then '/ separated

            If datefix.IndexOf("/") = 4 Then ' yyyy/mm/dd
                dArray = Split(datefix, "/")
                FixDateMod = New Date(CInt(dArray(0)), CInt(dArray(1)), CInt(dArray(2)))
            Else ' m/d/yyyy
                dArray = Split(datefix, "/")
                FixDateMod = New Date(CInt(dArray(2)), CInt(dArray(0)), CInt(dArray(1)))
            End If

        ElseIf datefix.IndexOf("-") > 0 Then '- separated d-m-yyyy

            ' Get the month into numeric form
            datefix = Replace(datefix, "Jan", "01")
            datefix = Replace(datefix, "Feb", "02")
            datefix = Replace(datefix, "Mar", "03")
            datefix = Replace(datefix, "Apr", "04")
            datefix = Replace(datefix, "May", "05")
            datefix = Replace(datefix, "Jun", "06")
            datefix = Replace(datefix, "Jul", "07")
            datefix = Replace(datefix, "Aug", "08")
            datefix = Replace(datefix, "Sep", "09")
            datefix = Replace(datefix, "Oct", "10")
            datefix = Replace(datefix, "Nov", "11")
            datefix = Replace(datefix, "Dec", "12")

            dArray = Split(datefix, "-")
            ' Default year is the current century

            If dArray(0).Length <= 2 AndAlso dArray(1).Length <= 2 AndAlso dArray(2).Length <= 2 Then

                If dArray(2).Length = 2 Then '2-digit year
                    ' Both sides are two-digit strings, so the text comparison matches a numeric
                    ' one. In a year ending 24, "99" becomes 1999 and "05" becomes 2005.
                    If dArray(2) > Now.Year.ToString.Substring(2) Then '2-digit year after today year
                        dArray(2) = CStr(Val(Now.Year.ToString.Substring(0, 2)) - 1) & dArray(2)
                    End If
                End If

                ' The first block has already lengthened an older year to four digits, so this
                ' block cannot add a second prefix.
                If dArray(2).Length = 2 Then '2-digit year
                    If dArray(2) <= Now.Year.ToString.Substring(2) Then '2-digit year including today year
                        dArray(2) = CStr(Val(Now.Year.ToString.Substring(0, 2))) & dArray(2)
                    End If
                End If

            End If

            ' Look to see if this is d-m-yyyy or yyyy-m-d
            Dim replacement As String
            ' Swaps in a leading four-digit year so that index 2 always holds the year.
            If dArray(0).Length = 4 Then
                replacement = dArray(0)
                dArray(0) = dArray(2)
                dArray(2) = replacement
            End If

            FixDateMod = New Date(CInt(dArray(2)), CInt(dArray(1)), CInt(dArray(0)))

        End If

        ' A string with neither separator returns the default Date value.
        Return FixDateMod

    End Function

    Private Function GetDay(ByVal datetosplit As Date) As String

        Dim tStr() As String
        Dim retStr As String

        ' Separate the string form of datetosplit
        tStr = Split(datetosplit, "/")

        retStr = tStr(1)
        Return retStr

    End Function

    Private Function GetMonth(ByVal datetosplit As Date) As String

        Dim tStr() As String
        Dim retStr As String

        ' Separate the string form of datetosplit
        tStr = Split(datetosplit, "/")

        ' The month is made zero-based to match the URL parameters.
        retStr = CStr(CDbl(tStr(0)) - 1)
        Return retStr

    End Function

    Private Function GetYear(ByVal datetosplit As Date) As String

        Dim tStr() As String
        Dim retStr As String

        ' Separate the string form of datetosplit
        tStr = Split(datetosplit, "/")

        retStr = CStr(tStr(2))
        Return retStr

    End Function

End Class
