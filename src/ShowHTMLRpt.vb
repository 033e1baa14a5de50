''' <summary>
''' Report window that ICViewItem's print command shows modally once a list is loaded.
''' </summary>
Public Class ShowHTMLRpt

End Class
