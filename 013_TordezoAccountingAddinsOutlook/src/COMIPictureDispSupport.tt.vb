Imports System.Windows.Forms
Imports System.Drawing
Imports stdole

''' <summary>
''' Inherits AxHost only to reach its protected shared GetIPictureDispFromPicture.
''' </summary>
Friend Class COMIPictureDispSupport
  Inherits AxHost

  Public Sub New()
      MyBase.New("59EE46BA-677D-4d20-BF10-8D8067CB8B33")
  End Sub 'New

  ' Shared method for converting from System.Drawing.Image to IPictureDisp
  Shared Function ImageToIPictureDisp(ByVal img As Image) As IPictureDisp
      Try
          Return GetIPictureDispFromPicture(img)
      Catch ex As NotImplementedException
          ' Mono has no OLE pictures: the button keeps no picture.
          Return Nothing
      End Try
  End Function 'ImageToIPictureDisp
End Class
