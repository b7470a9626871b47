''' <summary>
''' Builds a small preview map from tile images and marks positions on it. ShowMap scans a folder
''' for tiles named map&lt;X&gt;_&lt;Y&gt;.jpg on a 64 by 64 grid and records the occupied bounds in
''' MinX, MaxX, MinY and MaxY. It draws every tile at TileSize pixels and keeps the result as
''' SafeImage. ShowSpot relies on those shared values from a successful ShowMap call: it copies
''' SafeImage, draws two translucent circles at a world position and puts the copy in the
''' PictureBox.
''' </summary>
Module SBPreview
    Public MinX As Integer
    Public MaxX As Integer
    Public MinY As Integer
    Public MaxY As Integer
    Public TileSize As Integer
    Public SafeImage As Bitmap

    Public Sub ShowSpot(ByVal tX As Integer, ByVal tY As Integer, ByVal MyPicture As PictureBox, ByVal TargetSpace As Single, ByVal TargetSpace2 As Single)
        ' ********************************'
        ' 1 block 533.3333 yards 
        ' Convert the target space from yards to pixels
        Dim FullBlockSpace As Single = 533.3333
        ' Sizes become pixels by dividing by 36 and by the block size, then multiplying by
        ' TileSize; with TileSize 10, 19200 gives 10 pixels.
        TargetSpace = TargetSpace / 36 / FullBlockSpace * (TileSize)
        TargetSpace2 = TargetSpace2 / 36 / FullBlockSpace * (TileSize)
        ' The position is made relative to the first occupied tile: a value giving block 31.5 with
        ' MinX 30 lands at pixel 15.
        Dim iX As Integer = ((tX / 36 / FullBlockSpace) - MinX) * TileSize
        Dim iY As Integer = ((tY / 36 / FullBlockSpace) - MinY) * TileSize
        ' Each call starts from a fresh copy of SafeImage, so earlier spots disappear.
        Dim myBitMap As New Bitmap(SafeImage.Width, SafeImage.Height)
        Dim Graphic As Graphics = Graphics.FromImage(myBitMap)
        Graphic.DrawImage(SafeImage, 0, 0, SafeImage.Width, SafeImage.Height)

        Dim T As New Rectangle((iX - TargetSpace / 2), (iY - TargetSpace / 2), TargetSpace, TargetSpace)
        Using Spot As New SolidBrush(Color.FromArgb(100, 255, 0, 0))
            Graphic.FillEllipse(Spot, T)
        End Using
        ' A second, fainter circle of size TargetSpace2 shares the same centre.
        T = New Rectangle((iX - TargetSpace2 / 2), (iY - TargetSpace2 / 2), TargetSpace2, TargetSpace2)
        Using Spot As New SolidBrush(Color.FromArgb(75, 255, 0, 0))
            Graphic.FillEllipse(Spot, T)
        End Using
        Graphic.Dispose()
        MyPicture.Refresh()
        ' The picture shown before is disposed, unless it is SafeImage, which each spot is drawn on.
        Dim OldPicture As Image = MyPicture.Image
        MyPicture.Image = myBitMap
        If Not OldPicture Is SafeImage Then OldPicture.Dispose()

    End Sub
    Public Function ShowMap(ByVal tPath As String, ByVal MyPicture As PictureBox) As Boolean

        ' This is the area of our preview maps, so this will be pulled in from N/S E/W
        Dim nImage As Bitmap
        Dim jPic As Image
        Dim FileName As String
        MyPicture.Visible = True

        Dim Loc As New Point(0, 0)
        TileSize = 10
        ' Any errors in image generation prevention
        Dim MapGraphics As Graphics
        ' Bounds start inverted so the first tile found sets them; if none is found they stay like
        ' this and False is returned.
        MinX = 64
        MaxX = 0
        MinY = 64
        MaxY = 0
        Dim NumTiles As Integer = 0
        For y = 1 To 64
            For X = 1 To 64
                FileName = tPath & "map" & X.ToString & "_" & y.ToString & ".jpg"
                If IO.File.Exists(FileName) = True Then
                    NumTiles += 1
                    If X < MinX Then MinX = X
                    If X > MaxX Then MaxX = X
                    If y < MinY Then MinY = y
                    If y > MaxY Then MaxY = y
                End If
            Next
        Next
        If NumTiles = 0 Then Return False
        ' Tiles at X 30 to 32 and Y 40 to 41 give a 30 by 20 bitmap.
        Dim W As Integer = (MaxX - MinX + 1) * TileSize
        Dim H As Integer = (MaxY - MinY + 1) * TileSize
        Dim myBitMap As New Bitmap(W, H)
        MapGraphics = Graphics.FromImage(myBitMap)
        MapGraphics.Clear(MyPicture.BackColor)

        MyPicture.Width = W

        MyPicture.Height = H
        For y = MinY To MaxY
            ' DoEvents keeps the form responsive while tiles load.
            System.Windows.Forms.Application.DoEvents()
            For X = MinX To MaxX
                System.Windows.Forms.Application.DoEvents()
                FileName = tPath & "map" & X.ToString & "_" & y.ToString & ".jpg"

                If IO.File.Exists(FileName) = True Then
                    System.Windows.Forms.Application.DoEvents()
                    Using Tile As IO.FileStream = IO.File.OpenRead(FileName)
                        jPic = Image.FromStream(Tile)
                        MapGraphics.DrawImage(jPic, Loc.X, Loc.Y, TileSize, TileSize)
                        jPic.Dispose()
                    End Using
                End If

                ' The cursor advances even past missing tiles, so each tile keeps its grid
                ' position and gaps show the background colour.
                Loc.X += TileSize

            Next
            Loc.X = 0
            Loc.Y += TileSize

        Next
        MapGraphics.Dispose()

        ' Kept as the base image that ShowSpot draws over.
        SafeImage = myBitMap
        MyPicture.Image = myBitMap
        Return True
    End Function
   
End Module
