Imports BRIRODOR.Utility
Imports BRIRODOR.DataTypes
Imports BRIRODOR.Connect.RuntimeConfiguration
Imports BRIRODOR.Connect.RuntimeConfiguration.Enums
Imports BRIRODOR.ScanAndPrint
Imports System.Globalization


Partial Module DataChecking

    Private _clientNrs As Dictionary(Of Int32, Boolean)
    Private errorText_OtherError As String
    Private errorText_Missing As String

    Private Enum errType
        Missing

        Other

    End Enum


    ''' <summary>
    ''' The client numbers of the parcel-number ranges, read on first use after
    ''' RefreshCheckClientNrDB.
    ''' </summary>
    Private ReadOnly Property clientNrs As Dictionary(Of Int32, Boolean)
        Get
            If IsNothing(_clientNrs) Then _clientNrs = GetClientNrs().Select(Function(c) CInt(Val(c))).Distinct.ToDictionary(Function(c) c, Function(c) True)
            Return _clientNrs
        End Get
    End Property

    ''' <summary>
    ''' What checking a parcel found: the faulty fields by key (message "" for a missing one), and
    ''' what it derived for saving: the routing of the consignee address and the services.
    ''' </summary>
    Friend Class CheckResult
        Public Errors As New Dictionary(Of String, String)
        Public Depo, SortingInfo, Driver As String
        Public Services As List(Of ServiceData)
    End Class

    Private Const FLAGS = Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase

    ''' <summary>
    ''' The ParcelData member a field key names: S or C and a ClientData field for the sender or the
    ''' consignee, ClientRef and CodRef of the consignee, Count for PCount, else a ParcelData field.
    ''' The forms name their boxes txtP + key (txtPSZip, txtPCod, ...).
    ''' </summary>
    Private Function member(key As String) As String()
        Select Case key
            Case "ClientRef" : Return {"to_addr", "Reference"}
            Case "CodRef" : Return {"to_addr", "CodRef"}
            Case "Count" : Return {"", "PCount"}
        End Select
        If key.Length > 1 AndAlso (key(0) = "S"c OrElse key(0) = "C"c) AndAlso Not IsNothing(GetType(ClientData).GetField(key.Substring(1), FLAGS)) Then
            Return {If(key(0) = "S"c, "from_addr", "to_addr"), key.Substring(1)}
        End If
        Return {"", key}
    End Function

    Friend Function GetField(p As ParcelData, key As String) As String
        Dim m As String() = member(key)
        Dim o As Object = If(m(0) = "", p, GetType(ParcelData).GetField(m(0)).GetValue(p))
        Dim f = o.GetType.GetField(m(1), FLAGS)
        Return If(IsNothing(f), "", Convert.ToString(f.GetValue(o)))
    End Function

    Friend Sub SetField(ByRef p As ParcelData, key As String, value As String)
        Dim m As String() = member(key)
        ' ValueType, not Object: Visual Basic copies a boxed structure on each assignment to Object.
        Dim boxed As ValueType = p
        Dim o As ValueType = If(m(0) = "", boxed, GetType(ParcelData).GetField(m(0)).GetValue(boxed))
        Dim f = o.GetType.GetField(m(1), FLAGS)
        If IsNothing(f) Then Exit Sub
        f.SetValue(o, If(f.FieldType Is GetType(Integer), CObj(CInt(Val(value))), value))
        If m(0) <> "" Then GetType(ParcelData).GetField(m(0)).SetValue(boxed, o)
        p = CType(boxed, ParcelData)
    End Sub

    Private Function fieldName(key As String) As String
        Dim m As String() = member(key)
        Return If(m(0) = "from_addr", "sender ", If(m(0) = "to_addr", "consignee ", "")) & m(1).ToLower
    End Function

    ''' <summary>
    ''' The boxes of a form that show a field each: text boxes named txtP + field key, at any depth.
    ''' </summary>
    Friend Function FieldBoxes(root As Control) As List(Of TextBox)
        Dim res As New List(Of TextBox)
        For Each c As Control In root.Controls
            If TypeOf c Is TextBox AndAlso c.Name.StartsWith("txtP") Then res.Add(c) Else res.AddRange(FieldBoxes(c))
        Next
        Return res
    End Function

    ''' <summary>
    ''' Checks one parcel and completes it: required addresses, known countries (then written
    ''' "CC-Name"), postal codes (length, and the routing of the consignee's where the tours data
    ''' has the country), weight, COD (its currency set), client number, contacts of a parcel to
    ''' another country, and services.
    ''' </summary>
    Friend Function CheckPData(ByRef p As ParcelData) As CheckResult
        Dim res As New CheckResult
        For Each k In {"SName", "SAddress", "SCity", "SZip", "SCountry", "CName", "CAddress", "CCity", "CZip", "CCountry"}
            If Trim(GetField(p, k)) = "" Then res.Errors(k) = ""
        Next
        Dim cr(1) As CountryRecord
        For i = 0 To 1
            Dim pre As String = "SC".Substring(i, 1), zip As String = GetField(p, pre & "Zip")
            If Not Countries.This.GetRecord(GetField(p, pre & "Country"), cr(i)) Then
                If Not res.Errors.ContainsKey(pre & "Country") Then res.Errors(pre & "Country") = GetMsg("UnknownCountry")
            Else
                SetField(p, pre & "Country", cr(i).GetFullName("EN"))
                If zip <> "" AndAlso Not CheckZipLength(cr(i).CtrCode, zip) Then res.Errors(pre & "Zip") = GetMsg("WrongZip")
            End If
        Next
        If Not IsNothing(cr(1)) AndAlso p.to_addr.Zip <> "" AndAlso Not res.Errors.ContainsKey("CZip") AndAlso
            Not CheckData.CheckZipCode(cr(1).CtrCode, p.to_addr.Zip, If(p.to_addr.Address, ""), If(p.to_addr.HouseNumber, ""), res.Depo, res.SortingInfo, res.Driver) Then res.Errors("CZip") = GetMsg("WrongZip")
        Dim d As Double
        If Trim(p.Weight) <> "" AndAlso Not Double.TryParse(p.Weight.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then res.Errors("Weight") = GetMsg("OnlyNumber")
        Dim codErr As CheckData.CODErrorType
        If Not IsNothing(cr(1)) AndAlso Not CheckData.CheckCOD(cr(1).CtrCode, If(p.Cod, ""), p.Curr, codErr) Then
            res.Errors("Cod") = GetMsg({"NoCODAllowed", "OnlyNumber", "NoCODAllowed", "MaxCod", "RoundCodError"}(codErr)).Replace("#MaxValue#", Services.ServicesUtil.Instance.GetCODRecord(cr(1).CtrCode)?.Max)
        End If
        If Not CheckClientNr(p.ClientNr) Then res.Errors("ClientNr") = GetMsg("WrongOrMissingClientNr")
        If IsNothing(cr(0)) OrElse IsNothing(cr(1)) Then Return res
        If cr(0).CtrCode <> cr(1).CtrCode Then
            For Each pre In {"S", "C"}
                If GetField(p, pre & "Contact") = "" OrElse GetField(p, pre & "Phone") = "" Then res.Errors(pre & "Contact") = GetMsg("ExportParcelNoContact")
            Next
        End If
        Dim contact As Object = p.to_addr.Contact, svcErr As CheckServices.ServiceErrorType, info As String = Nothing
        If Not CheckServices.Validate(If(p.Services, ""), cr(0), cr(1), p.to_addr.Zip, If(p.ClientNr, ""), contact, If(p.to_addr.Phone, ""), If(p.to_addr.Email, ""), res.Services, svcErr, info) Then
            res.Errors("Services") = If(String.IsNullOrEmpty(info), GetMsg("ServParamSyntaxError"), info)
        End If
        Return res
    End Function

    ''' <summary>
    ''' Checks the parcels of an import (CheckPData) and returns those to save. With an owner form a
    ''' faulty parcel opens in frmDataCtrl, its faulty fields marked, and is checked again after OK;
    ''' Cancel (or no field there to correct) leaves it out. Without an owner it is left out. The
    ''' error texts of what is left out go to errors.
    ''' </summary>
    Friend Function CheckPDatas(PDatas() As ParcelData, owner As Form, errors As List(Of String)) As ParcelData()
        errorText_Missing = GetMsg("ImportMissing")
        errorText_OtherError = GetMsg("ImportError")
        RefreshCheckClientNrDB()
        Dim res As New List(Of ParcelData)
        For i = 0 To PDatas.Length - 1
            Dim p As ParcelData = PDatas(i)
            Dim chk As CheckResult = CheckPData(p)
            Do While chk.Errors.Count > 0 AndAlso Not IsNothing(owner)
                Using f As New frmDataCtrl
                    f.SetData(p, chk.Errors.Keys)
                    If f.ShowDialog(owner) <> DialogResult.OK Then Exit Do
                    f.GetData(p)
                End Using
                chk = CheckPData(p)
            Loop
            If chk.Errors.Count = 0 Then
                res.Add(p)
                Continue For
            End If
            Dim row As Integer = i + 1, name As String = p.to_addr.Name, ref As String = p.to_addr.Reference
            Dim missing As String() = chk.Errors.Where(Function(e) e.Value = "").Select(Function(e) fieldName(e.Key)).ToArray
            If missing.Length > 0 Then errors.Add(formatErrMsg(errType.Missing, row, name, ref, String.Join(", ", missing)))
            errors.AddRange(chk.Errors.Where(Function(e) e.Value <> "").Select(Function(e) formatErrMsg(errType.Other, row, name, ref, fieldName(e.Key) & ": " & e.Value)))
        Next
        Return res.ToArray
    End Function

    ''' <summary>
    ''' Clears the cached table of client numbers.
    ''' </summary>
    Friend Sub RefreshCheckClientNrDB()
        _clientNrs = Nothing
    End Sub

    ''' <summary>
    ''' Only numbers are accepted, and they are compared as Int32, so "007" matches 7.
    ''' </summary>
    Friend Function CheckClientNr(clientNr As String) As Boolean
        Dim cNr As Int32
        If Int32.TryParse(clientNr, cNr) Then
            Return clientNrs.ContainsKey(cNr)
        Else
            Return False
        End If

    End Function

    Private Function formatErrMsg(eType As errType, row As Integer, toName As String, clientRef As String, errMsg As String) As String


        ' The format texts take {0} row, {1} name, {2} client reference or "-" when it is empty,
        ' and {3} the message.
        Select Case eType
            Case errType.Other
                Return String.Format(errorText_OtherError, row, toName, IIf(String.IsNullOrEmpty(clientRef), "-", clientRef), errMsg)
            Case errType.Missing
                Return String.Format(errorText_Missing, row, toName, IIf(String.IsNullOrEmpty(clientRef), "-", clientRef), errMsg)
        End Select
    End Function

End Module
