Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BrirodorConnect2008
Imports System.Threading.Thread
Imports BRIRODOR.DalveTor.APIServiceData
Public Module ParcelLocker
    ''' <summary>
    ''' Module members are shared, so every caller reads this one buffer.
    ''' </summary>
    Public UsedParcels As New System.Text.StringBuilder

    ''' <summary>
    ''' This program's mark on its locks in the locks table, so that two programs on one database
    ''' see each other's.
    ''' </summary>
    Private ReadOnly owner As String = Environment.MachineName & ":" & Process.GetCurrentProcess.Id

    ''' <summary>
    ''' Locks the parcel for this program. False when another program holds it; the number is then
    ''' noted in UsedParcels for ShowLockedParcels.
    ''' </summary>
    Public Function LockPclid(pclid As String) As Boolean
        If mdlMain.dbExec("INSERT IGNORE INTO locks (pclid, owner, locked) VALUES (?, ?, ?)", pclid, owner, Now.ToString(Date_Format)) > -1 Then
            Dim dt As DataTable = mdlMain.dbQuery("SELECT owner FROM locks WHERE pclid=?", pclid)
            If Not IsNothing(dt) AndAlso dt.Rows.Count = 1 AndAlso CStr(dt.Rows(0)(0)) = owner Then Return True
        End If
        UsedParcels.Append(pclid & " ")
        Return False
    End Function

    Public Sub Unlock(pclid As String)
        mdlMain.dbExec("DELETE FROM locks WHERE pclid=? AND owner=?", pclid, owner)
    End Sub

    Public Sub UnlockAll()
        mdlMain.dbExec("DELETE FROM locks WHERE owner=?", owner)
    End Sub

    ''' <summary>
    ''' Shows the parcels that LockPclid could not lock since the last call, and forgets them.
    ''' </summary>
    Public Sub ShowLockedParcels()
        If UsedParcels.Length = 0 Then Exit Sub
        MessageBox.Show(GetMsg("ParcelsLocked") & vbCrLf & UsedParcels.ToString, GetMsg("WarningTitle"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        UsedParcels.Clear()
    End Sub

End Module
