''' <summary>
''' Empty class with no members, so its instances carry no data.
''' </summary>
Public Class DEV_RequestRemark

End Class
