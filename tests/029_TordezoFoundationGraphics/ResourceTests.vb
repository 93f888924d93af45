Imports System.Drawing
Imports System.Reflection
Imports Tordezo.Foundation.Graphics
Imports Xunit

Public Class ResourceTests
    ''' <summary>
    ''' Every glyph, animation and icon property finds its embedded file and decodes it.
    ''' </summary>
    <Theory>
    <InlineData(GetType(Glyphs))>
    <InlineData(GetType(Animations))>
    <InlineData(GetType(Icons))>
    Public Sub EveryPropertyLoadsItsEmbeddedImage(ByVal holder As Type)
        ' Each public static property is read through reflection, so its getter must find and
        ' decode its embedded resource; a failed load throws and fails the theory, and p.Name
        ' labels the failing property.
        For Each p As PropertyInfo In holder.GetProperties(BindingFlags.Public Or BindingFlags.Static)
            Dim value As Object = p.GetValue(Nothing, Nothing)
            ' Icon does not derive from Image, so it needs its own cast; a width above zero shows
            ' the file decoded into a real picture.
            If TypeOf value Is Icon Then
                Assert.True(DirectCast(value, Icon).Width > 0, p.Name)
            Else
                Assert.True(DirectCast(value, Image).Width > 0, p.Name)
            End If
        Next
    End Sub
End Class
