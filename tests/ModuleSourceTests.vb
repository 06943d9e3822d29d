''' <summary>
''' Checks MergeImages by building strips of two-coloured frames and sampling one row per output
''' frame, so each frame's colours and their left-right order show whether it was kept, scaled,
''' flipped or dropped. Frame height follows from the strip's width, and each output frame is Size
''' square. GetParentPath and the two name lists are checked with direct examples.
''' </summary>
Public Class ModuleSourceTests
    ReadOnly Red As Color = Color.FromArgb(255, 0, 0)
    ReadOnly Blue As Color = Color.FromArgb(0, 0, 255)
    ReadOnly Green As Color = Color.FromArgb(0, 255, 0)
    ReadOnly Yellow As Color = Color.FromArgb(255, 255, 0)

    ' A Width x Height image whose left half is Left and right half is Right.
    Private Shared Function Halves(ByVal Width As Integer, ByVal Height As Integer, ByVal Left As Color, ByVal Right As Color) As Bitmap
        Dim bmp As New Bitmap(Width, Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Left)
            Using b As New SolidBrush(Right)
                ' The fill covers Width - Width \ 2 columns so that odd widths leave no gap: with
                ' Width 15 it starts at column 7 and covers 8 columns.
                g.FillRectangle(b, Width \ 2, 0, Width - Width \ 2, Height)
            End Using
        End Using
        Return bmp
    End Function

    ' Asserts that row Top shows Left on its left half and Right on its right half,
    ' read a quarter of the way in from each side, away from the blended edges.
    Private Shared Sub AssertBand(ByVal Img As Bitmap, ByVal Top As Integer, ByVal Left As Color, ByVal Right As Color)
        Assert.Equal(Left.ToArgb(), Img.GetPixel(Img.Width \ 4, Top).ToArgb())
        Assert.Equal(Right.ToArgb(), Img.GetPixel(Img.Width * 3 \ 4, Top).ToArgb())
    End Sub

    <Fact>
    Public Sub MergeImagesStacksFramesThenTheExtraFrame()
        ' Three 16-pixel frames plus the extra one, each scaled to 32, give 4 x 32 = 128 rows, and
        ' rows 16, 48, 80 and 112 are the frame centres.
        Dim merged As Bitmap = MergeImages(Halves(16, 48, Red, Blue), Halves(16, 16, Green, Yellow), 32)
        Assert.Equal(New Size(32, 128), merged.Size)
        For Each row In {16, 48, 80}
            AssertBand(merged, row, Red, Blue)
        Next
        AssertBand(merged, 112, Green, Yellow)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub MirrorFlipsTheExtraFrameAndFirstFlipsTheStripToo(ByVal First As Boolean)
        ' Two strip frames plus the extra one at size 16 give 48 rows, and a mirrored frame shows
        ' its halves swapped.
        Dim merged As Bitmap = MergeImages(Halves(16, 32, Red, Blue), Halves(16, 16, Green, Yellow), 16, True, First)
        Assert.Equal(New Size(16, 48), merged.Size)
        If First Then
            AssertBand(merged, 8, Blue, Red)
            AssertBand(merged, 24, Blue, Red)
        Else
            AssertBand(merged, 8, Red, Blue)
            AssertBand(merged, 24, Red, Blue)
        End If
        AssertBand(merged, 40, Yellow, Green)
    End Sub

    <Fact>
    Public Sub LeftoverRowsAreSqueezedIntoTheWholeFrames()
        ' 90 \ 16 = 5 whole frames, so the 10 leftover rows add no frame: 6 x 32 = 192 rows, with
        ' row 150 in the fifth frame and row 176 in the extra one.
        Dim merged As Bitmap = MergeImages(Halves(16, 90, Red, Blue), Halves(16, 16, Green, Yellow), 32)
        Assert.Equal(New Size(32, 192), merged.Size)
        AssertBand(merged, 150, Red, Blue)
        AssertBand(merged, 176, Green, Yellow)
    End Sub

    <Fact>
    Public Sub AStripWiderThanTallLeavesOnlyTheExtraFrame()
        ' A height of 16 over a width of 32 yields zero strip frames.
        Dim merged As Bitmap = MergeImages(Halves(32, 16, Red, Blue), Halves(16, 16, Green, Yellow), 16)
        Assert.Equal(New Size(16, 16), merged.Size)
        AssertBand(merged, 8, Green, Yellow)
    End Sub

    <Fact>
    Public Sub GetParentPathKeepsUpToTheLastBackslash()
        Assert.Equal("pack\textures\", GetParentPath("pack\textures\fire_layer_0.png"))
        ' With no backslash the parent is empty, so Example's Substring keeps the whole name.
        Assert.Equal("", GetParentPath("fire_layer_0.png"))
    End Sub

    <Fact>
    Public Sub SomeNamesStandInBothLists()
        Assert.Contains("fire_layer_0.png", BlockPngs)
        Assert.DoesNotContain("fire_layer_0.png", ItemPngs)
        Assert.Contains("apple.png", ItemPngs)
        Assert.DoesNotContain("apple.png", BlockPngs)
        Assert.Contains("brewing_stand.png", BlockPngs)
        Assert.Contains("brewing_stand.png", ItemPngs)
    End Sub
End Class
