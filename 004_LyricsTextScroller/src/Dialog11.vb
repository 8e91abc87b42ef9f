''' <summary>
''' Asks what to do with a file that already exists. The callers set the texts and read
''' DialogResult: OK this one, Abort skip this one, Retry all, Ignore skip all, Cancel stop.
''' </summary>
Public Class Dialog11

End Class
