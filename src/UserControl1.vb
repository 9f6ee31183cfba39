''' <summary>
''' Declares a class with no members.
''' </summary>
Friend Class UserControl1

End Class
