''' <summary>
''' Holds one ImageObject per reference picture and asks each of them in turn to find itself in a
''' screenshot.
''' </summary>
Public Class ImageObjects
    ''' <summary>
    ''' The constructor fills this list once, and FindObjects only reads it, in the order GetFiles
    ''' returned the files.
    ''' </summary>
    Private _Objects As New List(Of ImageObject)

    Public Sub New(ByVal RootFolder As String)
        ' Only .jpg files directly inside RootFolder are loaded; subfolders are not searched.
        Dim Files As String() = IO.Directory.GetFiles(RootFolder, "*.jpg")
        Dim ItemName As String
        Dim NewObj As ImageObject
        For Each F As String In Files
            ' The item name is the file name after the last backslash, cut at its first dot, so
            ' "C:\refs\gold.small.jpg" becomes "gold".
            ItemName = F.Substring(F.LastIndexOf("\") + 1)
            ItemName = ItemName.Substring(0, ItemName.IndexOf("."))
            NewObj = New ImageObject(DirectCast(Image.FromFile(F), Drawing.Bitmap), ItemName)
            _Objects.Add(NewObj)
        Next
    End Sub

    ''' <summary>
    ''' Returns at most one hit per reference image, only for images that were found, and an empty
    ''' array when nothing matches.
    ''' </summary>
    Public Function FindObjects(ByVal TestImage As Image) As HitData()
        Dim Result As New List(Of HitData)
        Dim HitData As HitData
        For Each Obj As ImageObject In _Objects
            ' TestImage must really be a Bitmap, because DirectCast does no conversion.
            HitData = Obj.FindImage(DirectCast(TestImage, Bitmap))
            If HitData.Success Then
                Result.Add(HitData)
            End If
        Next
        Return Result.ToArray

    End Function
    Public Class ImageObject
        Private _Image As Bitmap
        Private _Name As String
        Private _Width As Int16, _Height As Int16


        Public Sub New(ByVal ImageData As Bitmap, ByVal Name As String)
            _Image = ImageData
            _Name = Name
            _Width = ImageData.Width
            _Height = ImageData.Height

        End Sub

        ''' <summary>
        ''' Sums the absolute red, green and blue differences and ignores alpha; with the default
        ''' 250, (100,100,100) against (180,180,180) gives 240 and matches, while (190,190,190)
        ''' gives 270 and fails.
        ''' </summary>
        Private Function TestColors(ByVal TestColor1 As Color, ByVal TestColor2 As Color, Optional ByVal Threshold As Integer = 250) As Boolean

            Dim rDelta As Integer = Math.Abs(CInt(TestColor2.R) - TestColor1.R)
            Dim gDelta As Integer = Math.Abs(CInt(TestColor2.G) - TestColor1.G)
            Dim bDelta As Integer = Math.Abs(CInt(TestColor2.B) - TestColor1.B)
            Dim deltaT As Long

            deltaT = rDelta + bDelta + gDelta
            If deltaT <= Threshold Then
                Return True
            End If

            Return False
        End Function
        ''' <summary>
        ''' Compares a crop of the same size as the reference pixel by pixel and stops at the first
        ''' pixel outside the threshold; GetPixel takes the column first, then the row.
        ''' </summary>
        Private Function _TestImage(ByRef Image1 As Bitmap) As Boolean

            For Row As Int32 = 0 To Image1.Height - 1
                For Column As Int32 = 0 To Image1.Width - 1
                    If Not TestColors(Image1.GetPixel(Column, Row), _Image.GetPixel(Column, Row)) Then
                        Return False
                    End If
                Next
            Next

            Return True

        End Function
        ''' <summary>
        ''' Slides a window the size of the reference over TestImage from left to right, then down a
        ''' row, and reports the first position where every pixel matches, so the topmost, then
        ''' leftmost, occurrence wins.
        ''' </summary>
        Public Function FindImage(ByVal TestImage As Bitmap) As HitData
            Dim Found As HitData
            Found.Success = False

            Dim OffsetX As Int16 = 0
            Dim OffsetY As Int16 = 0
            Dim cTestImage As Bitmap

            Do
                ' Each window is copied out as its own bitmap, so _TestImage can read it starting
                ' from (0,0).
                cTestImage = TestImage.Clone(New Rectangle(OffsetX, OffsetY, _Image.Width, _Image.Height), Imaging.PixelFormat.DontCare)
                Try
                    If _TestImage(cTestImage) Then
                        Found.Success = True
                        Found.OffsetX = OffsetX
                        Found.OffsetY = OffsetY
                        Found.ItemName = _Name
                        Exit Do
                    End If

                    ' Steps right; past the last column where the reference still fits, it wraps
                    ' to the next row, and it stops once no row fits.
                    OffsetX = OffsetX + 1
                    If OffsetX > TestImage.Width - _Image.Width Then
                        OffsetX = 0
                        OffsetY = OffsetY + 1


                        If OffsetY > TestImage.Height - _Image.Height Then
                            Exit Do
                        End If
                    End If
                Finally
                    ' Disposes each window copy, whether it matched, failed or threw.
                    If cTestImage IsNot Nothing Then
                        cTestImage.Dispose()
                    End If
                End Try

            Loop
            Return Found

        End Function

    End Class
    ''' <summary>
    ''' When Success is False, the other fields keep their defaults.
    ''' </summary>
    Public Structure HitData
        Public Success As Boolean
        Public ItemName As String
        Public OffsetX As Int16
        Public OffsetY As Int16
    End Structure
End Class
