''' <summary>
''' Overridable factory methods let a subclass supply its own filter utilities or main form.
''' </summary>
Public Class ClassFactory

  Public Overridable Function CreateFilterUtils() As FilterUtils
    Return New FilterUtils
  End Function

  Public Overridable Function CreateMainForm() As Main
    Return New Main
  End Function

End Class
