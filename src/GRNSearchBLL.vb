''' <summary>
''' Runs one parameterised query on the PharmacyStore connection and returns its rows as a DataTable
''' sorted by batch number. When nothing matches, the table has no rows.
''' </summary>
Public Class GRNSearchBLL

    ' Batch lines of one goods received note (slno) for one item (itcode), one row a batch.
    Public Function GRNwiseSearch2(ByVal slno As String, ByVal itcode As String) As DataTable
        Dim dt As New DataTable
        Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("PharmacyStore").ConnectionString)
            Dim cmd As New NpgsqlCommand("SELECT ITC_BATCHNO, ITD_EXPDATE, PDN_QTY, ITC_PURTYPE, PDN_FREE, ITC_FRETYPE, PDN_RATE, PDN_TAXAMT, ITN_MRP, ITC_MRPTYPE " &
                                         "FROM GRN_BATCH WHERE GRN_SLNO = @slno AND ITC_CODE = @itcode ORDER BY ITC_BATCHNO", con)
            cmd.Parameters.AddWithValue("slno", slno)
            cmd.Parameters.AddWithValue("itcode", itcode)
            ' Fill opens the closed connection and closes it again, so no explicit Open is needed.
            Dim da As New NpgsqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        Return dt
    End Function
End Class
