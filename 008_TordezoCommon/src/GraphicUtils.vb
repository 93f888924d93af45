' Scales a COM picture. It converts the picture to a .NET Image, works out target dimensions from
' a ratio, an exact size or maximum bounds, and redraws it with bicubic interpolation into a new
' bitmap that is converted back. When the dimensions match the source, the original object is
' returned as it is.
Imports System.Drawing

<Global.Microsoft.VisualBasic.ComClass("72AB5F37-B255-4D76-8008-54A7E85B7397"), Global.System.Runtime.InteropServices.ProgId("Tordezo.Common.GraphicUtils.11")> _
Public Class GraphicUtils

    Public Function ResizePicture(ByVal picture As Object, Optional ByVal ratio As Single = 1, Optional ByVal height As Integer = 0, Optional ByVal width As Integer = 0, Optional ByVal maxheight As Integer = 0, Optional ByVal maxwidth As Integer = 0, Optional ByVal preserveaspect As Boolean = True) As Object
        Dim bmp As Bitmap
        Dim gx As Graphics
        Dim maxaspect As Single = 0
        Dim img As Image = Global.Microsoft.VisualBasic.Compatibility.VB6.Support.IPictureToImage(picture)
        ' Maximum bounds give a cap on the scale. For example, 800x600 with both bounds at 400
        ' gives min(0.667, 0.5) = 0.5.
        If Not maxheight = 0 OrElse Not maxwidth = 0 Then
            If maxheight = 0 AndAlso Not maxwidth = 0 Then
                maxaspect = maxwidth / img.Width
            ElseIf Not maxheight = 0 AndAlso maxwidth = 0 Then
                maxaspect = maxheight / img.Height
            Else
                maxaspect = System.Math.Min(maxheight / CDbl(img.Height), maxwidth / CDbl(img.Width))
            End If
        End If
        ' An exact size needs both values, and then the bounds are ignored. With aspect preserved,
        ' 800x600 into 300x300 gives a ratio of 0.375, so the result is 300 wide and 225 high.
        If Not height = 0 AndAlso Not width = 0 Then
            If preserveaspect Then
                ratio = System.Math.Min(height / CDbl(img.Height), width / CDbl(img.Width))
                height = img.Height * ratio
                width = img.Width * ratio
            Else
                height = height
                width = width
            End If
        Else
            ' A lone height or width is overwritten here. The ratio, capped by the bounds, scales
            ' both sides, and a side that rounds to 0 makes the Bitmap constructor throw.
            If Not maxaspect = 0 Then
                ratio = System.Math.Min(maxaspect, ratio)
            End If
            height = CInt(img.Height * ratio)
            width = CInt(img.Width * ratio)
        End If
        If height = img.Height And width = img.Width Then
            ResizePicture = picture
        Else
            bmp = New Bitmap(width, height)
            gx = Graphics.FromImage(bmp)
            gx.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            ' Drawing one pixel past each edge keeps the interpolation's soft border outside the
            ' bitmap.
            gx.DrawImage(img, -1, -1, width + 2, height + 2)
            ' The conversion must run before bmp.Dispose, because a disposed Bitmap cannot be
            ' read.
            ResizePicture = Global.Microsoft.VisualBasic.Compatibility.VB6.Support.ImageToIPicture(bmp)
            gx.Dispose()
            bmp.Dispose()
            img.Dispose()
        End If
    End Function
End Class
