' Drive the page as the README starts it (./start.sh), on http://127.0.0.1:8080/, with lines of our own.
Public Class PageTests
    ''' <summary>
    ''' The URL ends in "?", so Open only appends the query string.
    ''' </summary>
    Private Const Page As String = "http://127.0.0.1:8080/PharmacyStore/GRNSearchResult.aspx?"
    ''' <summary>
    ''' Resolved from the test binary's folder, four levels up into the site's App_Data, where the
    ''' test expects the page's error log.
    ''' </summary>
    Private ReadOnly LogFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/App_Data/ErrorLog.txt")

    ' Replaces the note's lines with these: item code, batch, expiry, qty, pur type, free, free type, rate, tax, MRP, MRP type.
    Private Sub Lines(ByVal slno As String, ByVal ParamArray rows As Object()())
        Using con As New NpgsqlConnection("Host=127.0.0.1;Database=pharmacystore;Username=pharmacy;Password=pharmacy")
            con.Open()
            ' Deleting first lets each test be rerun on the same note; lines of other notes stay
            ' untouched.
            Dim del As New NpgsqlCommand("DELETE FROM GRN_BATCH WHERE GRN_SLNO = @slno", con)
            del.Parameters.AddWithValue("slno", slno)
            del.ExecuteNonQuery()
            For Each row In rows
                ' The insert is positional: slno, then the eleven row values in table column
                ' order, so each row array must keep the order listed above.
                Dim cmd As New NpgsqlCommand("INSERT INTO GRN_BATCH VALUES (@slno, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)", con)
                cmd.Parameters.AddWithValue("slno", slno)
                For i = 0 To row.Length - 1
                    ' Nothing becomes DBNull, so a row can leave a column NULL.
                    cmd.Parameters.AddWithValue("p" & i, If(row(i), DBNull.Value))
                Next
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    Private Function Open(ByVal query As String) As String
        Return New Net.WebClient().DownloadString(Page & query)
    End Function

    <Fact>
    Public Sub ShowsTheBatchLinesOfTheNoteAndItem()
        ' PARA650 is another item and must not appear. "X" is no known unit code, so it shows as
        ' stored.
        Lines("T1", New Object() {"AMOX500", "B-7", #3/31/2027#, 10D, "B", 1D, "P", 2.5D, 1.5D, 12D, "N"},
                    New Object() {"AMOX500", "A-3", #5/31/2027#, 4D, "X", 0D, "N", 3D, 0.25D, 5D, "B"},
                    New Object() {"PARA650", "C-9", #1/31/2027#, 7D, "B", 0D, "B", 1D, 0D, 2D, "B"})
        ' G%261 arrives as G&1 and must come back HTML-encoded.
        Dim html = Open("slno=T1&itcode=AMOX500&grno=G%261&grndate=01/02/2026&pno=P9")

        Assert.Matches("B-7\s*</td>\s*<td[^>]*>\s*31/03/2027", html)
        Assert.Matches("A-3\s*</td>\s*<td[^>]*>\s*31/05/2027", html)
        ' These are 10 × 2.5 + 1.5 = 26.50 and 4 × 3 + 0.25 = 12.25.
        Assert.Contains(">26.50<", html)
        Assert.Contains(">12.25<", html)
        For Each unit In {"purtype_\d+"">Box<", "freetype_\d+"">Pack<", "mrptype_\d+"">No<",
                          "purtype_\d+"">X<", "freetype_\d+"">No<", "mrptype_\d+"">Box<"}
            Assert.Matches(unit, html)
        Next
        Assert.DoesNotContain("C-9", html)
        Assert.Contains("<span id=""grndisplay"">G&amp;1</span>", html)
        Assert.Contains("<span id=""datedisply"">01/02/2026</span>", html)
        Assert.Contains("<span id=""purdisply"">P9</span>", html)
    End Sub

    <Fact>
    Public Sub NoteWithNoLinesLeavesTheLabelsEmpty()
        ' With no rows given only the delete runs, so the search finds nothing.
        Lines("T0")
        Dim html = Open("slno=T0&itcode=AMOX500&grno=G1&grndate=01/02/2026&pno=P9")

        Assert.Contains("<span id=""grndisplay""></span>", html)
        Assert.Contains("<span id=""datedisply""></span>", html)
        Assert.Contains("<span id=""purdisply""></span>", html)
    End Sub

    <Fact>
    Public Sub LineWithNoQuantityIsLoggedAndThePageStillShows()
        ' The NULL quantity makes D-1's value parse throw. E-2 still computes 10 × 2.5 + 1.5 =
        ' 26.50.
        Lines("T2", New Object() {"AMOX500", "D-1", #3/31/2027#, Nothing, "B", 0D, "B", 2D, 0D, 3D, "B"},
                    New Object() {"AMOX500", "E-2", #3/31/2027#, 10D, "B", 0D, "B", 2.5D, 1.5D, 3D, "B"})
        ' Counts log entries by the handler's method name, since the file may already hold earlier
        ' entries.
        Dim logged = Function() If(IO.File.Exists(LogFile), Regex.Matches(IO.File.ReadAllText(LogFile), "Method : rptGRNWiseSearch2_ItemDataBound").Count, 0)
        Dim before = logged()
        Dim html = Open("slno=T2&itcode=AMOX500&grno=G2&grndate=01/02/2026&pno=P9")

        Assert.Contains("D-1", html)
        Assert.Matches("valuelbl_0"" class=""FLR""></span>", html)
        Assert.Matches("valuelbl_1"" class=""FLR"">26.50</span>", html)
        ' Exactly one entry is added, because only D-1 fails.
        Assert.Equal(before + 1, logged())
    End Sub
End Class
