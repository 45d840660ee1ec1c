''' <summary>
''' Declares a class with no fields, methods or other members of its own.
''' </summary>
Class CustomTabControl

End Class
