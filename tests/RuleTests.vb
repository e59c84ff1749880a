Imports TALNOREL_ClassLibrary

''' <summary>The rules the jobs rest on: generations, exclusions, attributes, colours and paths.</summary>
Public Class RuleTests
    <Fact>
    Sub GenerationsAreCountedOldestFirstAndNoneForAMissingFolder()
        BkupFolder = StartProgram()
        Dim middle As String = MakeGeneration(BkupFolder, "Backup_b", #5/1/2022 9:00:00 AM#)
        Dim oldest As String = MakeGeneration(BkupFolder, "Backup_c", #5/1/2021 9:00:00 AM#)
        Dim newest As String = MakeGeneration(BkupFolder, "Backup_a", #5/1/2023 9:00:00 AM#)
        MakeGeneration(BkupFolder, "Other", #5/1/2020 9:00:00 AM#)

        ' Only the three folders named Backup… count; "Other" is left out even though it is the
        ' oldest.
        Assert.Equal(3, BkupFolderGet())
        ' The table is ordered by creation time, oldest first, which here is the reverse of the
        ' name order.
        Assert.Equal({oldest, middle, newest}, dirPathTbl)
        Assert.Equal(#5/1/2021 9:00:00 AM#, crDateTbl(0))

        BkupFolder &= "/missing"
        ' A destination that does not exist yields zero generations.
        Assert.Equal(0, BkupFolderGet())
    End Sub

    <Fact>
    Sub ExcludedSubtreesAreLeftOutOfCountsAndSizes()
        Dim root As String = StartProgram()
        MakeFile(root & "/a.txt", "123")
        MakeFile(root & "/sub/b.txt", "12345")
        MakeFile(root & "/skip/c.txt", "1234567")
        MakeFile(root & "/skip/deeper/d.txt", "1")

        ExceptFolder = Nothing
        Assert.Equal(4, FileCountWithException(root, root))
        ' 3 + 5 + 7 + 1 = 16 bytes over four files, with no exclusions set.
        Assert.Equal(16, getFolderSizeWithException(root, root))

        ' An exclusion applies only when its target equals the folder being counted, so skip is
        ' dropped and the /other line's sub is not.
        ExceptFolder = {root & vbTab & root & "/skip", "/other" & vbTab & root & "/sub"}
        Assert.Equal(2, FileCountWithException(root, root))
        ' Without skip and deeper, two files of 3 + 5 = 8 bytes remain.
        Assert.Equal(8, getFolderSizeWithException(root, root))
    End Sub

    <Fact>
    Sub ResetAttributesClearReadOnlyThroughoutATree()
        Dim root As String = StartProgram()
        Dim file As String = MakeFile(root & "/sub/deeper/a.txt")
        IO.File.SetAttributes(file, IO.FileAttributes.ReadOnly)

        FileAttrResetSub(root)
        ' Read-only is cleared even two folders down, so the whole tree can then be deleted.
        Assert.False(IO.File.GetAttributes(file).HasFlag(IO.FileAttributes.ReadOnly))
        IO.Directory.Delete(root, True)
    End Sub

    <Fact>
    Sub ShadesKeepTheBaseColourAndGrowLighter()
        Dim base As Color = Color.FromArgb(32, 64, 128)
        Dim shades As New BaseColorComp(base, "render")
        ' Lightness is taken as the plain sum of the three channels.
        Dim lightness = Function(c As Color) CInt(c.R) + c.G + c.B

        Assert.Equal(base.ToArgb(), shades.BaseColorPro.ToArgb())
        Assert.True(lightness(base) < lightness(shades.BaseMiddleColorPro))
        Assert.True(lightness(shades.BaseMiddleColorPro) < lightness(shades.BaseMiddleColor2Pro))
        Assert.True(lightness(shades.BaseMiddleColor2Pro) < lightness(shades.BaseLightColorPro))
        ' With 0.8 as the highest rate, the light shade stays below white for a non-white base.
        Assert.True(lightness(shades.BaseLightColorPro) < 3 * 255)
    End Sub

    <Fact>
    Sub LongPathsAreShortenedInTheMiddleToFitTheBox()
        Using owner As New Form(), box As New TextBox With {.Width = 150}
            owner.Controls.Add(box)
            Dim longPath As String = "/home/user/" & New String("x"c, 80) & "/last.txt"

            Dim shortened As String = New CompactPath(longPath, box, owner).CompactPathStringPro
            Assert.StartsWith("/home", shortened)
            Assert.EndsWith("last.txt", shortened)
            Assert.Contains("...", shortened)
            ' The result must fit the box width as measured with the box's own font.
            Assert.True(TextRenderer.MeasureText(shortened, box.Font).Width <= box.ClientSize.Width)

            ' A path that already fits, and an empty path, come back unchanged.
            Assert.Equal("/a", New CompactPath("/a", box, owner).CompactPathStringPro)
            Assert.Equal("", New CompactPath("", box, owner).CompactPathStringPro)
        End Using
    End Sub
End Class
