' Builds two typed DataTables, each holding a fixed list of title strings: one of honorifics and
' one of suffix-style entries such as "Jr.". Each call creates and fills a new table, so a caller
' can edit the result without changing what later calls return.
Namespace Common.Controls.NameBox

Public Module Utility

    ''' <summary>
    ''' Entries are added in a fixed order, and that order is their row order in the table; with
    ''' thirteen literal rows, the result is never empty.
    ''' </summary>
    Public Function GetTitle() As NameBoxData.TitleDataTable
        Dim dt As New NameBoxData.TitleDataTable
        Dim dr As NameBoxData.TitleRow

        ' One row variable is reused for every entry; NewRow only makes a row with the table's
        ' schema, which joins the table once Rows.Add runs.
        dr = dt.NewRow
        dr.Title = "Avv."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Cav."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Dott."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Dott.ssa"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Geom."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Ing."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Prof."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Prof.ssa"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Rag."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Sig"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Sig.na"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Sig.ra"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Title = "Sigg."
        dt.Rows.Add(dr)

        Return dt
    End Function

    ''' <summary>
    ''' Uses the same steps as GetTitle, with three entries.
    ''' </summary>
    Public Function GetTitleStrange() As NameBoxData.TitleStrangeDataTable
        Dim dt As New NameBoxData.TitleStrangeDataTable
        Dim dr As NameBoxData.TitleStrangeRow

        dr = dt.NewRow
        dr.TitleStrange = "Jr."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.TitleStrange = "PhD."
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.TitleStrange = "Sr."
        dt.Rows.Add(dr)

        Return dt
    End Function
End Module

End Namespace
