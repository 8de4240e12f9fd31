''' <summary>
''' Window listing six feasts, one label each, worded as "name is on date".
''' </summary>
Public Class FormFeasts

End Class
