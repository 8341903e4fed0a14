Imports System.Drawing.Imaging
Imports fenlaVio.Common
Imports fenlaVio.Common.Controls

Public Class CommonTests

    <Fact>
    Public Sub FiscalCodeOfAKnownPerson()
        Assert.Equal("RSSMRA80A01H501U", FiscalCodeBox.Utility.GetCF("Rossi", "Mario", New Date(1980, 1, 1), "M", "h501"))
    End Sub

    <Fact>
    Public Sub FiscalCodeNameRules()
        Dim cf As Func(Of String, String, Date, String, String) =
            Function(surname, name, born, sex) FiscalCodeBox.Utility.GetCF(surname, name, born, sex, "F205")
        ' Surname: consonants, then vowels, then X.
        Assert.StartsWith("LAA", cf("ALA", "Mario", New Date(1985, 3, 7), "M"))
        Assert.StartsWith("FOX", cf("FO", "Mario", New Date(1985, 3, 7), "M"))
        ' Name: the 1st, 3rd and 4th consonant of four or more; vowels after fewer than three.
        Assert.Equal("GFR", cf("Rossi", "Gianfranco", New Date(1985, 3, 7), "M").Substring(3, 3))
        Assert.Equal("GUO", cf("Rossi", "Ugo", New Date(1985, 3, 7), "M").Substring(3, 3))
        ' An accented vowel counts as the plain vowel.
        Assert.StartsWith("NOENCL", cf("Noè", "Nicolò", New Date(1985, 3, 7), "M"))
        ' Birth: year, month letter, day plus 40 for women.
        Assert.Equal("85C47", cf("Bianchi", "Maria", New Date(1985, 3, 7), "F").Substring(6, 5))
        Assert.Equal("99T31", cf("Bianchi", "Mario", New Date(1999, 12, 31), "m").Substring(6, 5))
    End Sub

    <Fact>
    Public Sub FiscalCodeCheck()
        Assert.True(FiscalCodeBox.Utility.Check("RSSMRA80A01H501U"))
        Assert.True(FiscalCodeBox.Utility.Check("rssmra80a01h501u"))
        Assert.False(FiscalCodeBox.Utility.Check("RSSMRA80A01H501V"))
        Assert.False(FiscalCodeBox.Utility.Check("RSSMRA8XA01H501U"))
        Assert.False(FiscalCodeBox.Utility.Check("RSSMRA80A01H501"))
        Assert.False(FiscalCodeBox.Utility.Check(""))
        Assert.Equal("U", FiscalCodeBox.Utility.GetControlChar("rssmra80a01h501"))
        Assert.Equal("AEIOU", FiscalCodeBox.Utility.EstraiVocali("bAcEdIfOgU"))
    End Sub

    <Fact>
    Public Sub VatNumberCheck()
        Assert.True(IvaBox.Utility.CheckPIVA("12345678903"))
        Assert.False(IvaBox.Utility.CheckPIVA("12345678900"))
        Assert.False(IvaBox.Utility.CheckPIVA("1234567890"))
    End Sub

    <Fact>
    Public Sub MapPointsAreRenumbered()
        Dim points As New GoogleMapBox.PointCollection
        Dim refreshed As Integer = 0
        AddHandler points.Refresh, Sub() refreshed += 1
        For i As Integer = 0 To 2
            Dim pt As GoogleMapBox.Point = points.GetNewPoint()
            pt.Caption = "P" & i
            points.AddPoint(pt)
        Next
        Assert.Equal(3, refreshed)
        Assert.Equal("P1", points(1).Caption)

        points.Remove(points(0))
        Assert.Equal(2, points.Count)
        Assert.Equal("P2", points(1).Caption)
        points.RemoveAt(1)
        Assert.Equal("P1", points(0).Caption)

        refreshed = 0
        points.Clear()
        Assert.Equal(0, points.Count)
        Assert.Equal(1, refreshed)
    End Sub

    <Fact>
    Public Sub NameTitles()
        Dim titles As NameBox.NameBoxData.TitleDataTable = NameBox.Utility.GetTitle()
        Assert.Equal("Avv.", titles(0).Title)
        Assert.Equal("Dott.ssa", titles(3).Title)
        Assert.Equal("Geom.", titles(4).Title)
        Dim strange As NameBox.NameBoxData.TitleStrangeDataTable = NameBox.Utility.GetTitleStrange()
        Assert.Equal({"Jr.", "PhD.", "Sr."}, strange.Rows.Cast(Of NameBox.NameBoxData.TitleStrangeRow)().Select(Function(t) t.TitleStrange).ToArray())
    End Sub

    ''' <summary>
    ''' A lookup table with two rows.
    ''' </summary>
    Private Shared Function Lookup() As DataTable.Data.EntityDataTable
        Dim table As New DataTable.Data.EntityDataTable
        For Each name As String In {"Uno", "Due"}
            Dim row As DataTable.Data.EntityRow = table.NewEntityRow()
            row.Name = name
            table.Rows.Add(row)
        Next
        Return table
    End Function

    <Fact>
    Public Sub LookupRowsOnTop()
        Dim table As System.Data.DataTable = Lookup()
        DataTable.Utility.InsertRowEmpty(table, "Id", "Name")
        Assert.Equal(3, table.Rows.Count)
        Assert.Equal(CShort(-1), table.Rows(0)("Id"))
        Assert.Equal("", table.Rows(0)("Name"))
        DataTable.Utility.InsertRowAll(table, "Id", "Name")
        Assert.Equal(CShort(-2), table.Rows(0)("Id"))
        Assert.Equal("Tutti", table.Rows(0)("Name"))
        Assert.Equal("Uno", table.Rows(2)("Name"))
    End Sub

    <Fact>
    Public Sub TableCopiesMonthsAndImages()
        Dim target As New System.Data.DataTable
        target.Columns.Add("Id", GetType(Short))
        target.Columns.Add("Name")
        DataTable.Utility.Copy(Lookup(), target)
        Assert.Equal({"Uno", "Due"}, target.Rows.Cast(Of DataRow)().Select(Function(r) r("Name")).ToArray())
        Dim row As DataRow = target.NewRow()
        DataTable.Utility.CopyRow(Lookup().Rows(1), row, Lookup())
        Assert.Equal("Due", row("Name"))

        Dim months As DataTable.Data.EntityDataTable = DataTable.Utility.GetMonthDataTable()
        Assert.Equal(12, months.Count)
        Assert.Equal("Gennaio", months(0).Name)
        Assert.Equal("Dicembre", DataTable.Utility.GetMonthString(12))
        Assert.Equal("", DataTable.Utility.GetMonthString(13))

        Dim images As New System.Data.DataTable
        images.Columns.Add("Image", GetType(Byte()))
        images.Rows.Add(images.NewRow())
        images.Rows.Add(images.NewRow())
        Dim png As Byte()
        Using bmp As New Bitmap(3, 3), stream As New MemoryStream
            bmp.Save(stream, ImageFormat.Png)
            png = stream.ToArray()
        End Using
        DataTable.Utility.FillImage(images, "Image", New Bitmap(3, 3))
        Assert.Equal(png, images.Rows(1)("Image"))
    End Sub

    <Fact>
    Public Sub DeleteSubStringRemovesTheFirstMatch()
        Assert.Equal("abcdXY", [String].DeleteSubString("abXYcdXY", "XY"))
        Assert.Equal("abc", [String].DeleteSubString("abc", "XY"))
    End Sub

    <Fact>
    Public Sub DropDownItemShowsTextKeepsValue()
        Using combo As New ComboBox
            combo.Items.Add(New DropDownItem("Roma", 5))
            combo.SelectedIndex = 0
            Assert.Equal("Roma", combo.GetItemText(combo.SelectedItem))
            Assert.Equal(5, CType(combo.SelectedItem, DropDownItem).Value)
        End Using
    End Sub

End Class
