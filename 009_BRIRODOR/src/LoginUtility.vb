''' <summary>
''' The program's own users: rows of the users table of the local database (username, password,
''' isadmin). The database starts with the administrator "admin" and an empty password.
''' </summary>
Public Class LoginUtility

    ''' <summary>
    ''' True when the user exists with this password (compared exactly) and is an administrator or
    ''' allowNonAdmin is set. A program login (not custom) remembers the user for the next start
    ''' (config.xml Login/@LastUser); a custom one only checks.
    ''' </summary>
    Public Shared Function Login(user As String, pwd As String, allowNonAdmin As Boolean, custom As Boolean) As Boolean
        Dim dt As DataTable = dbQuery("SELECT password, isadmin FROM users WHERE username=?", user)
        If IsNothing(dt) OrElse dt.Rows.Count = 0 OrElse NZ(dt.Rows(0)("password")) <> pwd Then Return False
        If Not allowNonAdmin AndAlso CInt(dt.Rows(0)("isadmin")) = 0 Then Return False
        If Not custom Then SetXmlAttr("Login", "LastUser", user)
        Return True
    End Function

End Class
