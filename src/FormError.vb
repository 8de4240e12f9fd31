''' <summary>
''' Message window whose caption and LabelError text the tests read.
''' </summary>
Public Class FormError

End Class
