''' <summary>
''' Subclasses the base Main form without changes, and ClassFactory.CreateMainForm returns it.
''' </summary>
Public Class Main
    Inherits Tordezo.Dashboard.Main


End Class
