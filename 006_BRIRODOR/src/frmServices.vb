Imports BRIRODOR.DataTypes
Imports BRIRODOR.Services

''' <summary>
''' The services of the label that frmCreate makes, in a window beside it: a box for each service of
''' services.xml that the route offers. The matrix of services.xml lists the pairs that go together;
''' a service that does not pair with every checked one is disabled.
''' </summary>
Public Class frmServices
    Friend AllService As New Dictionary(Of Integer, ServType)
    Private ReadOnly create As frmCreate
    Private syncing As Boolean

    Public Sub New(owner As frmCreate)
        InitializeComponent()
        create = owner
        Me.Owner = owner
        For Each it As servicesItem In ServicesUtil.Instance.Data.Names
            Dim lng = GetType(servicesItem).GetProperty(UCase(SelLang))
            Dim name As String = If(lng Is Nothing, Nothing, CStr(lng.GetValue(it)))
            name = it.GLOID.TrimStart("#"c) & " - " & If(String.IsNullOrEmpty(name), it.EN, name)
            AllService(it.SID) = New ServType With {.Show = it.Show, .Visible = it.Show, .Enabled = True, .MyText = name, .Info = "", .Zone = it.Zone,
                .OnlyFirst = it.OnlyFirstParcel = 1, .GLOID = it.GLOID, .ShowLabel = it.ShowLabel = 1, .CanEdit = it.CanEdit = 1, .PickupCtrs = it.PickupCtrs}
            If it.Show Then
                Dim cb As New CheckBox With {.Text = name, .Tag = CInt(it.SID), .AutoSize = True}
                AddHandler cb.CheckedChanged, AddressOf svc_CheckedChanged
                pnlServices.Controls.Add(cb)
            End If
        Next
    End Sub

    Friend Shared Function Pair(s1 As Integer, s2 As Integer) As Boolean
        Return ServicesUtil.Instance.Data.Matrix.Any(Function(m) (m.S1 = s1 AndAlso m.S2 = s2) OrElse (m.S1 = s2 AndAlso m.S2 = s1))
    End Function

    ''' <summary>
    ''' Offered are the services whose zone reaches the route's (all while no consignee is chosen) and
    ''' that the sender's country may send. A checked service stays checked while it is offered and
    ''' pairs with the checked ones of lower id (COD first). The boxes follow, enabled ones first.
    ''' </summary>
    Friend Sub CheckMatrix()
        If Not create.CanCheckMatrix Then Exit Sub
        Dim zone As ZoneType = create.Zone
        Dim fromCtr As String = create.FromCtrCode
        Dim kept As New List(Of Integer)
        For Each kv In AllService.OrderBy(Function(s) s.Key)
            With kv.Value
                If .Show Then .Visible = (zone = ZoneType.NotSelected OrElse .Zone >= zone) AndAlso (.PickupCtrs = "*" OrElse .PickupCtrs.Contains(fromCtr))
                .Checked = .Checked AndAlso (.Visible OrElse Not .Show) AndAlso kept.All(Function(k) Pair(k, kv.Key))
                If .Checked Then kept.Add(kv.Key)
            End With
        Next
        For Each kv In AllService
            kv.Value.Enabled = kv.Value.Checked OrElse kept.All(Function(k) Pair(k, kv.Key))
        Next
        syncing = True
        Dim boxes = pnlServices.Controls.Cast(Of CheckBox).OrderBy(Function(c) Not AllService(c.Tag).Enabled).ThenBy(Function(c) CInt(c.Tag)).ToList
        For i As Integer = 0 To boxes.Count - 1
            With AllService(boxes(i).Tag)
                boxes(i).Visible = .Visible
                boxes(i).Enabled = .Enabled
                boxes(i).Checked = .Checked
            End With
            pnlServices.Controls.SetChildIndex(boxes(i), i)
        Next
        syncing = False
        create.checkLateDelAvailability()
    End Sub

    Private Sub svc_CheckedChanged(sender As Object, e As EventArgs)
        If syncing Then Exit Sub
        Dim sid As Integer = sender.Tag
        With AllService(sid)
            .Info = ""
            .Checked = sender.Checked AndAlso askInfo(sid, .Info)
        End With
        If sid = SvcID.DS Then create.DS_cmbConsig(Not AllService(sid).Checked)
        CheckMatrix()
    End Sub

    ''' <summary>
    ''' What a checked service carries: a document number or value (SZL, DPV), the insured value with
    ''' the code of its range (INS, "code|value"), the drop-off point (PSD), the consignee's phone
    ''' (CS1), the UN number of dangerous goods that the consignee's country allows (ADR). False when it
    ''' is not given.
    ''' </summary>
    Private Function askInfo(sid As Integer, ByRef info As String) As Boolean
        Select Case sid
            Case SvcID.SZL, SvcID.DPV, SvcID.INS
                info = GetInputVal(GetMsg("EnterDocNr"), Me)
                If String.IsNullOrEmpty(info) Then Return False
                If sid <> SvcID.INS Then Return True
                Dim err As ServicesUtil.SvcErrType, min, max As Decimal
                Dim code As String = ServicesUtil.Instance.GetINSGLOID(create.FromCtrCode, create.FromCtrCode <> create.ToCtrCode, CDec(MyCDbl_ForSql(info)), err, min, max)
                If IsNothing(code) Then
                    MessageBox.Show(Me, GetMsg("CannotIns").Replace("#Min#", min).Replace("#Max#", max), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                info = code & "|" & info
            Case SvcID.PSD
                info = create.SelectDropOffPoint()
                Return Not IsNothing(info)
            Case SvcID.CS1
                If String.IsNullOrEmpty(create.ConsigAddress.Phone) Then create.showAddrChangeForm(True, False)
                info = create.ConsigAddress.Phone
                Return Not String.IsNullOrEmpty(info)
            Case SvcID.ADR
                info = GetInputVal(GetMsg("EnterUN"), Me)
                If String.IsNullOrEmpty(info) Then Return False
                Dim un As Integer
                If Not Integer.TryParse(info, un) OrElse Not ADR.ADR.This.CheckUN(create.ToCtrCode, un) Then
                    MessageBox.Show(Me, GetMsg("UNNotAllowed"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
        End Select
        Return True
    End Function

    Public Sub frmServices_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then SetBounds(create.Right, create.Top, Width, create.Height)
    End Sub
End Class
