Imports System.Drawing

''' <summary>The shared helpers of ModFunction and ModSub that the jobs rest on.</summary>
Public Class HelperTests

    <Fact>
    Public Sub LunarDateCoversYearsAfter2020AndLeapMonths()
        ' GetLunarDate must handle dates after 2020. The two 2023 dates are about a month apart.
        ' The first must carry the leap marker and the second must not, so a leap month cannot be
        ' dropped or counted twice.
        Assert.Equal("十一月初八", ModFunction.GetLunarDate(New Date(2026, 12, 16)))
        Assert.Equal("闰二月初一", ModFunction.GetLunarDate(New Date(2023, 3, 22)))
        Assert.Equal("三月初一", ModFunction.GetLunarDate(New Date(2023, 4, 20)))
    End Sub

    <Fact>
    Public Sub RandomShortsAreAPermutationOfTheRange()
        Dim picked() As Short = Nothing
        ' picked starts as Nothing, so GetSjs has to create the array through the ByRef argument.
        ' Sorting it gives exactly 3, 4, 5 and 6: each value of the inclusive range appears once,
        ' in any order.
        Assert.True(ModFunction.GetSjs(CShort(3), CShort(6), picked))
        Assert.Equal(New Short() {3, 4, 5, 6}, picked.OrderBy(Function(v) v))
    End Sub

    <Fact>
    Public Sub TextWithoutSemicolonKeepsItsTextAndLength()
        Dim parts As Array = ModFunction.ZjFh("n. 苹果")
        ' With no semicolon, ZjFh gives a count of one part, then the text's length, then the
        ' text. "n. 苹果" has five characters: n, dot, space and two ideographs.
        Assert.Equal({"1", "5", "n. 苹果"}, parts.Cast(Of String))
    End Sub

    <Fact>
    Public Sub KnownColorNameIsMatchedWhole()
        ' The colors are compared by ToArgb because Color equality also compares names and kinds,
        ' and only the value matters here.
        Assert.Equal(Color.Red.ToArgb(), ModFunction.ColorStringToColor("KnownColor.Red").ToArgb())
    End Sub

    <Fact>
    Public Sub FileDownSavesTheWholeResponseOverALongerFile()
        Dim target As String = Path.GetTempFileName()
        ' The file starts 500,000 bytes longer than the 2,500,000-byte body. If FileDown wrote
        ' over it without truncating, bytes of 255 would remain at the end and the comparison
        ' would fail.
        File.WriteAllBytes(target, Enumerable.Repeat(CByte(255), 3000000).ToArray())
        Dim body As Byte() = Enumerable.Repeat(CByte(1), 2500000).ToArray()
        Serve(body, False, Sub(url) ModSub.FileDown(url, target))
        Assert.Equal(body, File.ReadAllBytes(target))
        File.Delete(target)
    End Sub

    <Fact>
    Public Sub FailedEncryptionAndCompressionReleaseTheirFiles()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "dcyy-helpers-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim plain As String = Path.Combine(dir, "words.txt")
        File.WriteAllText(plain, "apple")
        ' DES refuses a key that is not 8 bytes long.
        Assert.False(ModFunction.JmjmFile(plain, "short", "in"))
        ' FileShare.None fails to open a file that another handle still holds. Opening here is the
        ' check that the failed JmjmFile let go of words.txt.
        Using again As New FileStream(plain, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
        End Using
        Using blank As New Bitmap(20, 20)
            blank.Save(Path.Combine(dir, "blank.png"), Imaging.ImageFormat.Png)
        End Using
        ' The folder "missing" does not exist, so the compression cannot write its output and must
        ' return False.
        Assert.False(ModFunction.ImgCompression(Path.Combine(dir, "blank.png"), Path.Combine(dir, "missing", "blank.jpg")))
        Directory.Delete(dir, True)
    End Sub
End Class
