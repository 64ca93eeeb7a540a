''' <summary>
''' The program's caption bar: the cleanup library's PaneCaption.
''' </summary>
Public Class PaneCaption
    Inherits alsarix.PaneCaption
End Class
