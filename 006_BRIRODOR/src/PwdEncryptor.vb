''' <summary>
''' Holds a user name and a password as two public string fields, with no behavior of its own.
''' </summary>
Public Class PwdEncryptor
    Public User As String
    Public Password As String
End Class
