''' <summary>
''' Example caller: Example.exe FRAMES.png FRAME.png SIZE [MIRROR [FIRST]]. Merges the two images
''' into merged.png beside FRAMES and says which texture list FRAMES's file name is in.
''' </summary>
Module Example
    Sub Main(ByVal args As String())
        Dim folder As String = GetParentPath(args(0))
        Dim output As String = folder & "merged.png"
        Using frames As New FileStream(args(0), FileMode.Open, FileAccess.Read), frame As New FileStream(args(1), FileMode.Open, FileAccess.Read),
              merged As Image = MergeImages(Image.FromStream(frames), Image.FromStream(frame), CInt(args(2)), args.Length > 3 AndAlso CBool(args(3)), args.Length > 4 AndAlso CBool(args(4))),
              saved As New FileStream(output, FileMode.Create)
            merged.Save(saved, ImageFormat.Png)
        End Using
        Console.WriteLine(output)
        Dim name As String = args(0).Substring(folder.Length)
        Dim inBlocks As Boolean = Array.IndexOf(BlockPngs, name) >= 0
        Dim inItems As Boolean = Array.IndexOf(ItemPngs, name) >= 0
        If inBlocks And inItems Then
            Console.WriteLine(name & " is in both BlockPngs and ItemPngs")
        ElseIf inBlocks Then
            Console.WriteLine(name & " is in BlockPngs")
        ElseIf inItems Then
            Console.WriteLine(name & " is in ItemPngs")
        Else
            Console.WriteLine(name & " is in neither BlockPngs nor ItemPngs")
        End If
    End Sub
End Module
