''' <summary>
''' Shown while the lister reinstalls the service; the caller steps ProgressBar1 from 1 to 4.
''' </summary>
Public Class UpdService

End Class
