''' <summary>
''' Registration keys that are refused even when they pass VerifyCode. The product's own list is
''' not known, so it is empty.
''' </summary>
Public Class clsVersionData
    Public ReadOnly BannedKeys As New List(Of String)
End Class
