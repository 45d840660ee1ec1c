''' <summary>
''' Controls and disposal for this class are in its designer file.
''' </summary>
Class CustomTabControl

End Class
