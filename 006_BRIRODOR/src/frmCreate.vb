' Lets the user build parcel labels: a sender and a consignee picked from address-book combo
' boxes, a parcel-number range client, a count, and COD, content and weight. printLabel takes the
' numbers from the range, writes a parcels row per parcel plus rows for the checked services, and
' prints. With Tag "Edit-<parcel number>" the form loads that shipment into PDatas instead, locks
' the address and count controls, and steps through the parcels by the "/n" number shown in
' txtActNr. Each combo's Tag holds a ClientData array parallel to its Items. SenderAddress and
' ConsigAddress mirror the current selections, and FormIsLoaded gates the selection handlers. The
' services window (REFServices) must be re-evaluated with CheckMatrix after anything that affects
' services, and Load creates it before any such call.
Imports BRIRODOR.mdlDataStructures

Partial Public Class frmCreate
    Inherits System.Windows.Forms.Form
#Region "Form variables"
    'Kontroll változó, hogy a Load végbement-e már
    Friend FormIsLoaded As Boolean

    'Az utoljára kiválasztott feladó és címzett indexe a feladónál és címzettnél 
    '(a filtert bekapcsolva lehet, hogy csökkenti az elemek számát)
    Private PrevCons, PrevSender As Integer

    'Az összes címzett listában tárolva
    Dim AllClDatas() As ClientData

    'Az aktuálisan megjelenitett címzettek tárolása
    Private ClDataForDisp() As String

    'Feladó és címzett címének tárolása
    Friend SenderAddress, ConsigAddress As ClientData

    'Szervíz képernyő 
    Private REFServices As frmServices

    'Kontroll változó, hogy másodlagossá váltak a címek
    Friend Second_Parcel As Boolean

    Private exw_pclids As List(Of String)
    Friend CanCheckMatrix As Boolean
    Friend CODExportEnabled As Boolean
    Private CODIsNull As Boolean
    ''' <summary>
    ''' Loaded from the Services/NoLabelMsg setting; while it is nonzero, printLabel skips the
    ''' dialog listing the printable service labels. It is read again after that dialog closes.
    ''' </summary>
    Private noLabelMsg As Boolean
    Private onlyIfAvailable As Boolean
    Private alsoExport As Boolean
    Private defaultServices As List(Of Integer)
    ''' <summary>
    ''' Keys of services that frmServices.Pair does not pair with LDS. If any of these is visible
    ''' and checked, checkLateDelAvailability hides the late delivery box.
    ''' </summary>
    Private notLdsCompatibleServices() As Integer
#End Region
#Region "Form variables 2."
    'Ezt kellet, mert az az állapot, hogy 99 csomag fölüött
    'nem kell külön gomb, mert beél a szállítólevelek számától függő ugrás.
    'Szóval, ha hamis, akkor látható, ha igaz, akkor nem látható
    Private oneConsButtonDeactivated As Boolean
    ''' <summary>
    ''' True while a consignee is selected. showAddrChangeForm then edits the chosen address instead
    ''' of opening a blank one; setBtnChangeMode keeps this flag and the button's tooltip in step.
    ''' </summary>
    Private btnChange_ModifyMode As Boolean
    ''' <summary>
    ''' The sender-side counterpart of btnChange_ModifyMode, used the same way by btnNewSender.
    ''' </summary>
    Private btnNewSender_ModifyMode As Boolean
#End Region
#Region "Private array variables"
    ''' <summary>
    ''' Filled only in edit mode, one element per live parcel of the shipment in nr order. The
    ''' current element's index is the number after "/" in txtActNr minus one.
    ''' </summary>
    Friend PDatas() As ParcelData
#End Region
#Region "Form variables"
    'Ebben az állapotban vagyunk-e semmi címke módosításkor - True, ha igen
    Friend EditMode As Boolean
#End Region
    Private OKParcelNrsForFree, CancelParcelNrsForFree As String

    Private IsAspico As Boolean

    ''' <summary>
    ''' newMsg and modifyMsg are the two tooltip texts that setBtnChangeMode switches between.
    ''' firstPnr is set from the loaded shipment, and after a save from the first stored number.
    ''' </summary>
    Private firstPnr, newMsg, modifyMsg As String

#Region "Properties"
    ''' <summary>
    ''' True when the printer layout file is one of the four A4 sheet layouts. Labels are then not
    ''' printed on saving; they wait for btnPrintA4.
    ''' </summary>
    Private A4Printing As Boolean
    ''' <summary>
    ''' Set when the chosen range client has any pnrange row with pds=1. This is one of the
    ''' conditions that let checkLateDelAvailability show the late delivery box.
    ''' </summary>
    Friend IsPDSClient As Boolean
    ''' <summary>
    ''' Created only for A4 layouts. It holds the start position on the sheet that the user clicks,
    ''' which btnPrintA4_Click passes on as A4InitPos.
    ''' </summary>
    Dim positioner As BRIRODOR.Print.PrintPosition
    Private paketshopDeliveryActive As Boolean
    ''' <summary>
    ''' Entered in the EKÁER dialog. When it is not empty, printLabel checks the EKR service with
    ''' this value as its info. ResetForm clears it so it does not carry over to the next label.
    ''' </summary>
    Private ekaerValue As String
#End Region

    Public Sub New()
        InitializeComponent()
        ' These handlers have no Handles clause, so they are attached here. btnPrev and btnNext
        ' share btnNavig_Click, which tells the direction by its sender.
        AddHandler txtRemain.TextChanged, AddressOf txtRemain_TextChanged
        AddHandler cmbParcelRange.SelectedIndexChanged, AddressOf cmbParcelRange_SelectedIndexChanged
        AddHandler txtCod.TextChanged, AddressOf txtCod_TextChanged
        AddHandler txtCod.LostFocus, AddressOf txtCod_LostFocus
        AddHandler weight.LostFocus, AddressOf weight_LostFocus
        AddHandler btnPrev.Click, AddressOf btnNavig_Click
        AddHandler btnNext.Click, AddressOf btnNavig_Click
    End Sub

    ''' <summary>
    ''' Fills the lists and starts a new label, or with Tag "Edit-&lt;parcel number&gt;" shows that
    ''' parcel's shipment for editing. The services window (frmServices) comes with the form, hidden.
    ''' </summary>
    Private Sub frmCreate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        newMsg = GetMsg("NewAddress")
        modifyMsg = GetMsg("ModifyAddress")
        ' Any nonzero value switches off the service label dialog after printing; a missing or
        ' non-numeric setting gives Val 0.
        noLabelMsg = Val(GetXmlAttr("Services", "NoLabelMsg", "", "")) <> 0
        ' The services window gets this form as its argument. Adding it to components ties its
        ' disposal to this form's.
        REFServices = New frmServices(Me)
        components.Add(REFServices)
        ' Computed once, because the service set and the LDS pairing do not change while the form
        ' is open.
        notLdsCompatibleServices = REFServices.AllService.Keys.Where(Function(k) Not frmServices.Pair(k, SvcID.LDS)).ToArray
        Dim printType As String = LCase(GetXmlAttr("PrinterSettings", "Type", "", ""))
        ' printType is lowercased first, so the setting's letter case does not matter when it is
        ' compared with the four file names.
        A4Printing = {"print_a.xml", "print_k.xml", "print_b.xml", "print_borbis.xml"}.Contains(printType)
        showPositioningForm(printType)
        AddHandler Move, AddressOf frmCreate_Move
        ' loadShipment marks a shipment it cannot find with Opacity 0. create_Activated closes
        ' such a form once it is shown.
        AddHandler Activated, AddressOf create_Activated
        ' FormIsLoaded is still False here, so filling the combos does not run the selection
        ' logic.
        PopulateCMBs()
        FormIsLoaded = True
        ' Mid from position 6 strips the five characters of "Edit-", so "Edit-123" loads parcel
        ' "123". A Tag of Nothing is treated as an empty string and starts a new label.
        If If(CStr(Tag), "").StartsWith("Edit-") Then loadShipment(Mid(CStr(Tag), 6)) Else ResetForm(True)
        ' CanCheckMatrix is set only after the form holds a complete new or loaded state, and the
        ' matrix is then evaluated once against that state.
        CanCheckMatrix = True
        REFServices.CheckMatrix()
        setTooltipOnPrintA4Button()
    End Sub

    ''' <summary>
    ''' The live parcels of the shipment of pnr into PDatas, pnr shown; none makes the form close.
    ''' </summary>
    Private Sub loadShipment(pnr As String)
        ' The inner query finds the firstpnr of the given parcel, and the outer one returns every
        ' non-deleted parcel sharing it. The order by nr makes the array position match the
        ' parcel's place in the shipment.
        Dim dt As DataTable = dbQuery("SELECT * FROM parcels WHERE firstpnr=(SELECT firstpnr FROM parcels WHERE parcelnr=?) AND (deleted IS NULL OR deleted='') ORDER BY nr", ParcelNrFormat(pnr))
        ' A failed query or an unknown parcel leaves PDatas empty. Opacity 0 then makes
        ' create_Activated close the form.
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then
            Opacity = 0
            Exit Sub
        End If
        PDatas = dt.Rows.Cast(Of DataRow).Select(AddressOf toParcelData).ToArray
        firstPnr = NZ(dt.Rows(0)("firstpnr"))
        ' EditMode must be True before txtCount changes below, so that count_TextChanged shows the
        ' Prev/Next buttons instead of the grouping boxes.
        EditMode = True
        DeniControls()
        ' The detail lines are built from the first parcel's addresses, because all parcels of one
        ' shipment are stored with the same sender and consignee.
        For Each t In {detailsType.Sender, detailsType.Consignee}
            Dim a As ClientData = If(t = detailsType.Sender, PDatas(0).from_addr, PDatas(0).to_addr)
            setComboDetails(t, a.Name & "; " & Mid(a.Country, 1, 2) & "-" & a.Zip & " " & a.City & "; " & String.Format("{0} {1} {2}", a.Address, a.HouseNumber, a.HouseNumberInfo).Trim)
        Next
        txtCount.Text = PDatas.Length
        ' FindIndex gives a zero-based index and ReadPData takes a one-based number. If the
        ' requested parcel is third in the shipment, index 2 becomes ReadPData(3) and txtActNr
        ' shows "/3".
        ReadPData(Array.FindIndex(PDatas, Function(p) p.ParcelNr = ParcelNrFormat(pnr)) + 1)
        ' Shows or hides the COD fields by the consignee's country and draws the product picture
        ' through the edit-mode branch.
        Combos_SelectedIndexChanged_End()
    End Sub

    ''' <summary>
    ''' The owner gets back what opening the form took: frmMain its controls, the label list its
    ''' window (refreshed after an edit).
    ''' </summary>
    Private Sub frmCreate_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' With no owner, or when opened with Tag "New", there is nothing to give back to an owner.
        If IsNothing(Owner) OrElse CStr(Tag) = "New" Then Exit Sub
        If If(CStr(Tag), "").StartsWith("Edit-") Then
            Owner.Enabled = True
            ' The call is late-bound through CObj, so an owner that opens the form for editing
            ' must expose UpdateList.
            CObj(Owner).UpdateList()
        Else
            EnableCtrls(Owner, True)
        End If
    End Sub

#Region "Form events"

    ''' <summary>
    ''' Returns the first two letters of the sender's country, in upper case. In edit mode they come
    ''' from the parcel currently shown: "/2" gives Mid "2", so PDatas(1) is used.
    ''' </summary>
    Friend Function FromCtrCode() As String
        If EditMode Then
            FromCtrCode = UCase(Mid(PDatas(Val(Mid(txtActNr.Text, 2)) - 1).from_addr.Country, 1, 2))
        Else
            FromCtrCode = UCase(Mid(SenderAddress.Country, 1, 2))
        End If
    End Function

    ''' <summary>
    ''' Works like FromCtrCode, but for the consignee's country.
    ''' </summary>
    Friend Function ToCtrCode() As String
        If EditMode Then
            ToCtrCode = UCase(Mid(PDatas(Val(Mid(txtActNr.Text, 2)) - 1).to_addr.Country, 1, 2))
        Else
            ToCtrCode = UCase(Mid(ConsigAddress.Country, 1, 2))
        End If
    End Function

    ''' <summary>
    ''' Refills the consignee list in one of two ways. RollBack restores the address-book
    ''' consignees, with ClDataForDisp as the texts and AllClDatas as the Tag. Otherwise it lists
    ''' the service places from services.xml that serve the sender's country; the group services
    ''' button and the sort option are then hidden.
    ''' </summary>
    Friend Sub DS_cmbConsig(Optional RollBack As Boolean = False)
        'Megakadályozza, hogy a felhasználó bármit csináljon,amíg az értékek újra a címzett listát töltjük
        Enabled = False

        'A címzett részleteinek törlése
        setComboDetails(frmCreate.detailsType.Consignee, "")
        UnSet(cmbConsig)
        cmbConsig.Items.Clear()
        ' Clearing the Tag together with the items means a later selection can never read a
        ' ClientData left from the previous list.
        cmbConsig.Tag = Nothing

        If RollBack Then
            btnChange.Show()
            sOptGB.Enabled = True
            sOptGB.Show()
            With cmbConsig
                ' If the address book was never loaded, the consignee list stays empty and its Tag
                ' stays Nothing.
                If Not IsNothing(ClDataForDisp) Then
                    .Items.AddRange(ClDataForDisp)
                    .Tag = AllClDatas
                End If
            End With
        Else
            btnChange.Hide()
            sOptGB.Enabled = False
            Dim ctrcode As String = UCase(Mid(SenderAddress.Country, 1, 2))

            ' Matches nodes whose InCountry attribute contains the sender's code followed by a
            ' comma. For a "HU" sender, a place with "HU," in InCountry is listed.
            Dim nl As Xml.XmlNodeList = GetXmlNodeList("DispServPlaces/*[contains(@InCountry,""" & ctrcode & ","")]",
                                                       Application.StartupPath & "\services.xml")

            ' The form is enabled again before the early exit; otherwise it would stay disabled
            ' with an empty consignee list.
            If IsNothing(nl) Then Enabled = True : Exit Sub

            ' The two arrays are filled by the same index, so item i's text and Tag(i) describe
            ' the same place. The selection handler depends on this.
            Dim itemArr(nl.Count - 1) As String
            Dim clData(nl.Count - 1) As ClientData
            For i = 0 To nl.Count - 1
                With clData(i)
                    ' The place's AID serves as both the CID and the match code, so reselecting by
                    ' CID finds the place again.
                    .CID = nl(i).Attributes("AID").Value
                    .MatchCode = nl(i).Attributes("AID").Value
                    .Name = nl(i).Attributes("Name").Value
                    .City = nl(i).Attributes("City").Value
                    .Zip = nl(i).Attributes("Zip").Value
                    .Country = nl(i).Attributes("Country").Value
                    ' IsoCode is the text before the first "-" of the Country attribute, trimmed.
                    .IsoCode = Trim(Split(.Country, "-")(0))
                    ' The place nodes give no street, so Address gets "-" and the house number
                    ' fields are left empty.
                    .Address = "-"
                    .HouseNumber = ""
                    .HouseNumberInfo = ""

                    itemArr(i) = .Name & " - " & .City
                End With
            Next
            With cmbConsig
                .Items.AddRange(itemArr)
                .Tag = clData
            End With
        End If
        Enabled = True
    End Sub

    'Ezt használjuk új csomagberakáskor, illetve a szervízek törlésekor
    Private Sub ResetForm(Optional ByVal WithServices As Boolean = False)
        ' The form stays disabled while the controls are reset, so the user cannot act on a
        ' half-reset state.
        Enabled = False

        txtCount.Text = "1"

        cmbSender.Enabled = True
        cmbParcelRange.Enabled = True

        btnDB.Enabled = True
        btnChange.Enabled = True
        btnNewSender.Enabled = True

        ' Forgets any parcel shop chosen for the previous label.
        _DropOffPoint = Nothing

        'Tartalom mező kitöltése
        content.Text = GetXmlAttr("DefaultText", "Content", "", "")

        'Feladó azonosolója mező kitöltése
        txtSenderIdentityCardNumber.Text = GetXmlAttr("DefaultText", "SenderIdentityCardNumber", "", "")

        'Tömeg mező kitöltése
        weight.Text = Val(GetXmlAttr("DefaultText", "Weight", "", ""))

        'Mentés
        _storeOperation = StoreOperationType.Save

        'Feladási dátum
        dtpPrintDate.Enabled = True
        dtpPrintDate.Value = Today

        'Címzett mező engedélyezése
        cmbConsig.Enabled = True

        'Csoportos szervíz gomb engedélyezése
        btnChange.Enabled = True

        'Tartalom mező engedélyezése
        content.Enabled = True
        weight.Enabled = True

        'E-mail értesítés tiltása
        chbEmail.Enabled = False

        'Egy tételes köteg/mindenből egyforma mezők engedélyezése
        allTheSame.Enabled = True
        chbOneCons.Enabled = True

        'Mindenből egyforma mezők elrejtése
        allTheSame.Hide()
        chbOneCons.Hide()
        ' The one-shipment box starts checked if it is deactivated as a button or if
        ' Settings/DefOnePack is nonzero. allTheSame always starts as its opposite.
        chbOneCons.Checked = oneConsButtonDeactivated OrElse Val(GetXmlAttr("Settings", "DefOnePack", "", "")) <> 0
        allTheSame.Checked = Not chbOneCons.Checked

        'Darabszám beviteli mező engedélyezése
        txtCount.Enabled = True

        'Darabszám beállítása 1-re
        txtCount.Text = 1

        'Csomagok darabszáma mező elrejtése
        txtActNr.Hide()

        'COD mezo elrejtése és tartalmának törlése
        lblCodCurr.Text = ""
        lblCodCurr.Hide()
        lblCod.Hide()
        lblCodRef.Hide()
        txtCod.Hide()
        txtCodRef.Hide()
        txtCod.Clear()
        txtCodRef.Clear()
        ' These are the colours CheckCod gives a valid amount, so any red error mark from the last
        ' label disappears.
        txtCod.BackColor = ForeColor
        txtCod.ForeColor = BackColor

        txtClientRef.Clear()

        'Címzett mező kitöltése/területének törlése
        setComboDetails(frmCreate.detailsType.Consignee, "")

        ' Reselects the default sender, which runs the sender selection logic, including the
        ' sender's own range.
        SelectCmbItemByClData(cmbSender, cmbSender.Tag, GetDefSender)

        'Címzettek alaphelyzetbe állítása
        DS_cmbConsig(True)

        UnSet(cmbConsig)

        cmbConsig.Focus()
        ' Only a full reset (at Load and from the default button) clears every service's check and
        ' info. After printing, the services stay as they were for the next label.
        If WithServices Then
            'Szervízek alaphelyzetbe állítása
            For Each v In REFServices.AllService
                v.Value.Checked = False
                v.Value.Info = ""
            Next

            'Alaphelyzet másodlagos kézbesítésre
            Second_Parcel = False

            'Lista csoportosítása
            REFServices.CheckMatrix()
        End If

        'Nyomtatás gomb engedélyezése
        print.Enabled = True
        Me.Enabled = True
        cmbConsig.Focus()
        pctProduct.Visible = False
        chbLateDelivery.Hide()
        ' Dropping the EKÁER value stops printLabel from checking EKR on the next label.
        ekaerValue = Nothing
    End Sub

    'Ez tiltja a vezérlőket.
    Private Sub DeniControls()
        'Feladó mező kitíltása
        cmbSender.Enabled = False

        'Címzett mező tiltása
        cmbConsig.Enabled = False

        'Mindenből egy és kötegelt címke mező nincs bekapcsolva
        allTheSame.Enabled = False
        chbOneCons.Enabled = False

        'A csoportos átalakítás kapcsoló tíltása
        btnChange.Enabled = False

        'Darabszám nem módosítható
        txtCount.Enabled = False

        dtpPrintDate.Enabled = False

        cmbParcelRange.Enabled = False

    End Sub

    'Ez bekapcsolja a vezérlőket.
    Private Sub EnableControls()
        'Feladó mező bekapcsolása
        cmbSender.Enabled = True

        'Címzett mező bekapcsolása
        cmbConsig.Enabled = True

        'Mindenből egy és kötegelt címke mező bekapcsolása
        allTheSame.Enabled = True
        chbOneCons.Enabled = True

        'A csoportos átalakítás kapcsoló bekapcsolása
        btnChange.Enabled = True

        'Darabszám bekapcsolása
        txtCount.Enabled = True

        'Csomag küldésének dátuma
        dtpPrintDate.Enabled = True

        'Nyomtatás gomb bekapcsolása
        print.Enabled = True

        cmbParcelRange.Enabled = True
    End Sub

    'Zónától és feladó- illetve címzett országától megfelelő termék ikonjának
    'kiírása a jobb oldalsó keretbe a képernyő aljára
    Friend Sub ShowProductPict()

        'Másodlagos kézbesítés
        If Second_Parcel Then

            'Másodlagos kézbesítés jelzõképernyõjének bekapcsolása
            SetResImg(pctProduct, "Serv_04")

            'A címzett visszaállítása az utoljára kiválasztottra
            Dim itm As Integer = PrevCons
            ' With a second delivery, the consignee selection is set back to PrevCons unless the
            ' zone is 1 or 2.
            If Zone <> 2 AndAlso Zone <> 1 Then cmbConsig.SelectedIndex = itm

        Else
            'Interkont csomag

            If REFServices.AllService(9).Checked Then
                If Mid(SenderAddress.Country, 1, 2) = "HU" And Mid(ConsigAddress.Country, 1, 2) = "SK" Then
                    SetResImg(pctProduct, "Sk_Express")
                ElseIf Mid(SenderAddress.Country, 1, 2) = "SK" And Mid(ConsigAddress.Country, 1, 2) = "HU" Then
                    SetResImg(pctProduct, "Hu_Express")
                Else
                    SetResImg(pctProduct, "Serv_09")
                End If
            Else
                ' A zone matching neither case leaves the current picture in place.
                Select Case Zone
                    Case ZoneType.domestic, ZoneType.euro
                        SetResImg(pctProduct, "Business")
                    Case ZoneType.eurobusiness, ZoneType.interlines
                        SetResImg(pctProduct, "EuroBusiness")
                End Select
            End If
        End If

        'Ha ismeretlen a zóna, akkor nem jelenítjük meg a Business, EuroBusiness
        'ikonokat. 
        pctProduct.Visible = (Zone <> 0)
    End Sub

    'Címke ikonokhoz történő file hozzáférés tesztelése - ha szerepel a resource-ban, akkor True
    Private Function labelPicIsAvailable(ByVal lblLng As String, ByVal id As Integer)
        ' The resource name is "ServLabel_" plus the language plus the two-digit service id, so
        ' service 9 looks for "ServLabel_<language>09". A missing resource gives False.
        Return Not IsNothing(ResMan.GetObject("ServLabel_" & lblLng & id.ToString("00")))
    End Function
#End Region

    ''' <summary>
    ''' Edit mode takes the zone from the shown parcel's ClientNr and consignee country. Otherwise
    ''' it is 0 until both a range client and a consignee are chosen.
    ''' </summary>
    Friend ReadOnly Property Zone As ZoneType
        Get
            If EditMode Then
                With PDatas(Val(Mid(txtActNr.Text, 2)) - 1)
                    Return GetZone_ByClientNr(.ClientNr, .to_addr.Country)
                End With
            Else
                If cmbParcelRange.SelectedIndex = -1 OrElse cmbConsig.SelectedIndex = -1 Then
                    Return 0
                Else
                    Return GetZone_ByClientNr(cmbParcelRange.SelectedValue, ConsigAddress.Country)
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Nr is one-based. The "/Nr" text written here is what FromCtrCode, Zone, storePData and the
    ''' navigation parse back, and changing it also updates the Prev/Next buttons.
    ''' </summary>
    Private Sub ReadPData(Optional Nr As Byte = 1)
        'Az aktuális csomag sorszámának kiírása
        txtActNr.Text = "/" & Nr

        With PDatas(Nr - 1)
            'Típusok szerint feltölti a felhasznátói mezőket
            content.Text = .Content
            weight.Text = .Weight
            ' Only the first ten characters of Imported are used as the date shown in the picker.
            dtpPrintDate.Value = Mid(.Imported, 1, 10)
            txtCod.Text = .Cod
            txtCodRef.Text = .to_addr.CodRef
            txtClientRef.Text = .to_addr.Reference
            txtSenderIdentityCardNumber.Text = .SenderIdentityCardNumber
            parcelNumber.Text = .ParcelNr
        End With
    End Sub

    ''' <summary>
    ''' Writes exactly the fields that printLabel's edit-mode UPDATE stores back into the shown
    ''' parcel. It must run before the shown parcel changes or the form saves, or the edits on
    ''' screen are lost.
    ''' </summary>
    Private Sub storePData()
        With PDatas(Val(Mid(txtActNr.Text, 2)) - 1)
            .Content = content.Text
            .Weight = weight.Text
            .Cod = txtCod.Text
            .to_addr.CodRef = txtCodRef.Text
            .to_addr.Reference = txtClientRef.Text
        End With
    End Sub

    Private Sub btnNavig_Click(sender As Object, e As EventArgs)
        storePData()
        ' Saves the shown parcel, then shows the neighbour: on "/2", Next reads parcel 3 and Prev
        ' reads parcel 1. The buttons are disabled at the ends, which keeps Nr inside the array.
        ReadPData(Val(Mid(txtActNr.Text, 2)) + If(sender Is btnNext, 1, -1))
    End Sub


#Region "Combobox events"
    ''' <summary>
    ''' Handles both address combos. It updates SenderAddress or ConsigAddress, the detail line and
    ''' the dependent fields, then finishes through Combos_SelectedIndexChanged_End. While
    ''' FormIsLoaded is False, nothing happens.
    ''' </summary>
    Friend Sub Combos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSender.SelectedIndexChanged,
        cmbConsig.SelectedIndexChanged
        ' Nem szabad hozzá nyúlniuk, amíg a form Load-ja le nem futott
        If Not FormIsLoaded = True Then Exit Sub

        If Not IsNothing(sender) Then
            'Ha nincs kiválasztott elem, akkor üresre állítja
            If sender.SelectedIndex = -1 Then
                ' Outside edit mode, losing the selection clears the detail line and switches the
                ' side's button back to creating a new address.
                If sender Is cmbConsig And Not EditMode Then
                    setBtnChangeMode(False)
                    btnChange.Enabled = True
                    setComboDetails(detailsType.Consignee, "")
                ElseIf sender Is cmbSender And Not EditMode Then
                    setBtnChangeMode(False, True)
                    btnNewSender.Enabled = True
                    setComboDetails(detailsType.Sender, "")
                End If
                Exit Sub
            ElseIf sender.Items.Count = 0 Then
                Exit Sub
            End If
        End If

        If sender Is cmbConsig Then
            setBtnChangeMode(True)
            cmbConsig.BackColor = Color.White
        ElseIf sender Is cmbSender Then
            setBtnChangeMode(True, True)
        End If

        'Lekérdezzük a kiválasztott adatokat

        If sender Is cmbConsig Then
            ' The Tag array runs parallel to Items, so the selected index picks the matching
            ' ClientData.
            ConsigAddress = cmbConsig.Tag(cmbConsig.SelectedIndex)
        ElseIf sender Is cmbSender Then
            SenderAddress = cmbSender.Tag(cmbSender.SelectedIndex)
        End If

        'Beállítjuk a cím megjelenítő részét
        If sender Is cmbConsig Then
            With ConsigAddress
                ' Substring(0, 2) needs a Country of at least two characters. The tooltip gets the
                ' match code as a prefix through setComboDetails.
                setComboDetails(detailsType.Consignee, .Name & "; " & .Country.Substring(0, 2) & "-" & .Zip & " " & .City & "; " & _
                    String.Format("{0} {1} {2}", .Address, .HouseNumber, .HouseNumberInfo).Trim & " | " & .Contact & " | " & .Phone, .MatchCode)
                ' The e-mail notification can be chosen only if the consignee has an address, and
                ' it starts checked whenever it can.
                chbEmail.Enabled = Not String.IsNullOrEmpty(.Email)
                chbEmail.Checked = chbEmail.Enabled
            End With
        ElseIf sender Is cmbSender Then
            With SenderAddress
                setComboDetails(detailsType.Sender,
                                        .Name & "; " & .Country.Substring(0, 2) & "-" & .Zip & " " & .City & "; " & _
                                        String.Format("{0} {1} {2}", .Address, .HouseNumber, .HouseNumberInfo).Trim & " | " & .Contact & " | " & .Phone,
                                        .MatchCode)

                ' The sender's own range client is preselected. If it has none, or it cannot be
                ' selected, the first range is used when any exist.
                If Not IsNothing(.PNRangeID) Then cmbParcelRange.SelectedValue = .PNRangeID
                If cmbParcelRange.Items.Count > 0 And cmbParcelRange.SelectedIndex = -1 Then cmbParcelRange.SelectedIndex = 0
            End With
        End If

        If sender Is cmbConsig Then
            'Az utolsó címzett indexe
            PrevCons = sender.SelectedIndex

            'Dátum visszaállítása a mai napra
            dtpPrintDate.Enabled = True
            dtpPrintDate.Value = Today

            'Beállítja, hogy a darabszám módosítható legyen-e
            txtCount.Enabled = Not (allTheSame.Checked OrElse chbOneCons.Checked) OrElse REFServices.AllService(8).Checked = False

            'Ügyfél hivatkozás kitöltése
            txtClientRef.Text = ConsigAddress.Reference

            'COD összeg kitöltése
            txtCod.Text = ConsigAddress.CodAmount
            ' Called directly so the COD service follows the consignee's amount even when the text
            ' did not change and no TextChanged event was raised.
            txtCod_TextChanged(Nothing, Nothing)
            checkLateDelAvailability()
        ElseIf sender Is cmbSender Then
            ' During a second delivery the previous sender index is kept, not overwritten.
            If Second_Parcel = False Then PrevSender = sender.selectedindex
        End If
        Combos_SelectedIndexChanged_End()

    End Sub

    Friend Sub checkLateDelAvailability()
        ' The box is shown only if the client is PDS or service 26 is checked, both addresses are
        ' HU, SDS serves the consignee's zip, and no visible checked service is LDS-incompatible.
        ' Hiding it also unchecks it, which clears service 23.
        chbLateDelivery.Visible = (IsPDSClient OrElse REFServices.AllService(26).Checked) AndAlso
                        (SenderAddress.IsoCode = "HU" AndAlso ConsigAddress.IsoCode = "HU" AndAlso
                        BRIRODOR.Tours.ToursUtil.This.IsSDSAvailable(ConsigAddress.IsoCode, ConsigAddress.Zip)) AndAlso
                        Not REFServices.AllService.Any(Function(i) i.Value.Visible AndAlso i.Value.Checked AndAlso
                        notLdsCompatibleServices.Contains(i.Key))
    End Sub

    ''' <summary>
    ''' After a choice of sender or consignee: the COD fields where the consignee's country has COD
    ''' (with its currency), then the range, the services and the product picture of the route.
    ''' </summary>
    Private Sub Combos_SelectedIndexChanged_End()
        ' The COD record is looked up only when a consignee country exists (edit mode or a chosen
        ' consignee). No record hides all five COD controls.
        Dim codItem As Services.CODItem = If(EditMode OrElse cmbConsig.SelectedIndex > -1, Services.ServicesUtil.Instance.GetCODRecord(ToCtrCode), Nothing)
        For Each c As Control In {lblCod, txtCod, lblCodCurr, lblCodRef, txtCodRef}
            c.Visible = Not IsNothing(codItem)
        Next
        lblCodCurr.Text = If(codItem?.Currency, "")
        ' Outside edit mode, the range handler recomputes the remaining numbers and the PDS flag,
        ' then runs the matrix and the picture.
        If EditMode Then ShowProductPict() Else cmbParcelRange_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Senders and consignees from the address book (clients), by name or by match code, and the
    ''' client numbers of the parcel-number ranges.
    ''' </summary>
    Private Sub PopulateCMBs()
        ' The lambda orders by name or by match code, following the radio button. A failed query
        ' yields an empty array instead of Nothing.
        Dim load = Function(where As String) If(dbQuery("SELECT * FROM clients WHERE " & where & " ORDER BY " & If(byNameRB.Checked, "name", "matchcode"))?.Rows.Cast(Of DataRow).
                                                 Select(AddressOf toClientData).ToArray, {})
        Dim senders As ClientData() = load("issender=1")
        ' Consignees are the clients whose issender is 0 or NULL, so every client is either a
        ' sender or a consignee.
        AllClDatas = load("COALESCE(issender, 0)=0")
        ' The display texts are built in the same order as AllClDatas, keeping DS_cmbConsig's
        ' rollback lists parallel.
        ClDataForDisp = AllClDatas.Select(AddressOf clientText).ToArray
        UnSet(cmbSender)
        cmbSender.Items.Clear()
        cmbSender.Items.AddRange(senders.Select(AddressOf clientText).ToArray)
        cmbSender.Tag = senders
        DS_cmbConsig(True)
        cmbParcelRange.DisplayMember = "clientnr"
        cmbParcelRange.ValueMember = "clientnr"
        ' Setting the data source can select a range and raise the range handler. That handler
        ' checks the matrix only once FormIsLoaded is True.
        cmbParcelRange.DataSource = dbQuery("SELECT DISTINCT clientnr FROM pnrange ORDER BY clientnr")
    End Sub

    Private Function clientText(c As ClientData) As String
        ' The text follows the sort mode: "Name - City" by name, "MatchCode - Name" otherwise.
        ' Lists must be rebuilt when the mode changes.
        Return If(byNameRB.Checked, c.Name & " - " & c.City, c.MatchCode & " - " & c.Name)
    End Function

    Private Function toClientData(r As DataRow) As ClientData
        ' IsoCode is the first two letters of the country, in upper case. PNRangeID is read with
        ' Nothing as NZ's second argument, and the sender handler preselects a range only when it
        ' is not Nothing.
        Return New ClientData With {.CID = NZ(r("cid")), .MatchCode = NZ(r("matchcode")), .Name = NZ(r("name")), .Zip = NZ(r("zip")), .City = NZ(r("city")),
            .Address = NZ(r("address")), .HouseNumber = NZ(r("housenumber")), .HouseNumberInfo = NZ(r("housenumberinfo")), .Country = NZ(r("country")),
            .IsoCode = UCase(Mid(NZ(r("country")), 1, 2)), .Contact = NZ(r("contact")), .Phone = NZ(r("phone")), .Email = NZ(r("email")), .SMS = NZ(r("sms")),
            .PNRangeID = NZ(r("pnrangeid"), Nothing)}
    End Function

    ''' <summary>
    ''' The numbers left in the chosen client's ranges (export ones when the countries differ) and
    ''' whether the client has P&amp;S/P&amp;R ranges.
    ''' </summary>
    Private Sub cmbParcelRange_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' With no range client chosen, the remaining field is emptied, which keeps
        ' ChangePclCount's colour white.
        Dim cnr As String = CStr(cmbParcelRange.SelectedValue)
        ' Export numbers are counted only when a consignee is chosen and the two country codes
        ' differ: HU to SK counts export ranges, HU to HU does not.
        txtRemain.Text = If(IsNothing(cnr), "", CStr(frmPNRangeOrder.Remaining(cnr, cmbConsig.SelectedIndex > -1 AndAlso FromCtrCode() <> ToCtrCode())))
        Dim pds As DataTable = dbQuery("SELECT COUNT(*) FROM pnrange WHERE clientnr=? AND pds=1", cnr)
        ' A failed query counts as a non-PDS client.
        IsPDSClient = Not IsNothing(pds) AndAlso CLng(pds.Rows(0)(0)) > 0
        If FormIsLoaded Then REFServices.CheckMatrix() : ShowProductPict()
    End Sub

    Private Sub txtRemain_TextChanged(sender As Object, e As EventArgs)
        ChangePclCount()
    End Sub

    ''' <summary>
    ''' The remaining numbers turn red while they are fewer than the parcels to make.
    ''' </summary>
    Private Sub ChangePclCount()
        ' With 3 numbers left and a count of 5 the box turns red. A count of 3 or less keeps it
        ' white.
        txtRemain.BackColor = If(txtRemain.Text <> "" AndAlso Val(txtRemain.Text) < Val(txtCount.Text), Color.Red, Color.White)
    End Sub

#End Region

    Private Sub cancelBtn_Click(sender As Object, e As EventArgs) Handles cancelBtn.Click
        Me.Close()
    End Sub

#Region "A4 printing"

    Private Sub showPositioningForm(printerType As String)
        If A4Printing Then

            ' "print_a.xml" uses the four-in-a-column sheet and the other three A4 files use the
            ' two-by-two sheet. The positioner takes the four labels of the shown panel.
            If printerType = "print_a.xml" Then
                positioner = New Print.PrintPosition( _
                lblPP4x1_1, lblPP4x1_2, lblPP4x1_3, lblPP4x1_4)

                pnlPrintPos4x1.Show()
            ElseIf printerType = "print_k.xml" OrElse printerType = "print_b.xml" OrElse
                printerType = "print_borbis.xml" Then
                positioner = New Print.PrintPosition( _
                lblPP2x2_1, lblPP2x2_2, lblPP2x2_3, lblPP2x2_4)

                pnlPrintPos2x2.Show()
            End If
        End If
    End Sub

#End Region

#Region "Name or MCR"
    Private Sub byNameRB_CheckedChanged(sender As Object,
                                        e As EventArgs) Handles byNameRB.CheckedChanged
        ' Switching the sort mode rebuilds both lists, because item texts change, and then
        ' reselects the same sender and consignee by CID.
        If Not FormIsLoaded Then Exit Sub
        'Az előzőleg választott helyszínek ID-je
        Dim prevSenderID As String = ""
        Dim consigID As String = ""

        'Feladó
        If cmbSender.SelectedIndex <> -1 Then prevSenderID = SenderAddress.CID

        'Címzett
        If cmbConsig.SelectedIndex <> -1 Then consigID = ConsigAddress.CID

        'Újra feltöltjük
        PopulateCMBs()

        ' FormIsLoaded is dropped during reselection so the selection handler does not reset the
        ' date, count, COD and references. The detail lines are therefore rebuilt here from the
        ' unchanged addresses.
        FormIsLoaded = False

        'Visszaállítja a kiválasztott feladót
        SelectCmbItemByClData(cmbSender, cmbSender.Tag, prevSenderID)
        If cmbSender.SelectedIndex = -1 Then
            setComboDetails(detailsType.Sender, "")
        Else
            With SenderAddress
                setComboDetails(detailsType.Sender,
                                        .Name & "; " & .Zip & " " & .City & "; " & _
                                        String.Format("{0} {1} {2}", .Address, .HouseNumber, .HouseNumberInfo).Trim & " | " & .Contact & " | " & .Phone, .MatchCode)
            End With
        End If

        'Visszaállítja a kiválasztott címzettet
        SelectCmbItemByClData(cmbConsig, cmbConsig.Tag, consigID)
        If cmbConsig.SelectedIndex = -1 Then
            setComboDetails(detailsType.Consignee, "")
        Else
            With ConsigAddress
                setComboDetails(detailsType.Consignee, .Name & "; " & .Zip & " " & .City & "; " & _
                    String.Format("{0} {1} {2}", .Address, .HouseNumber, .HouseNumberInfo).Trim & " | " & .Contact & " | " & .Phone, .MatchCode)
            End With
        End If
        FormIsLoaded = True

        'Listát frissíti
        REFServices.CheckMatrix()
        ' The matrix, the COD check and both button modes are refreshed once after the
        ' reselection, in place of the skipped handler runs.
        CheckCod()
        setBtnChangeMode(cmbConsig.SelectedIndex > -1)
        setBtnChangeMode(cmbSender.SelectedIndex > -1, True)
    End Sub
#End Region

    Friend Sub setComboDetails(type As detailsType, ByVal text As String, Optional ByVal matchCode As String = Nothing)
        Dim box As Label = Nothing
        If type = detailsType.Sender Then
            box = Me.senderDetails
        ElseIf type = detailsType.Consignee Then
            box = Me.consigneeDetails
        End If

        box.Text = text
        ' The tooltip shows the match code first when there is one: "MC1;Name; ..." rather than
        ' only the text.
        ToolTip1.SetToolTip(box, IIf(Not String.IsNullOrEmpty(matchCode), matchCode & ";", "") & text)
    End Sub

    Private Sub print_Click(ByVal sender As Object,
                            ByVal e As EventArgs) Handles print.Click

        printLabel()

    End Sub

    ''' <summary>
    ''' Stores the label: numbers from the chosen client's range (GetParcelNrs), a parcels row for each
    ''' parcel (one shipment, else one each) and rows for the checked services (those of the first
    ''' parcel only on a shipment's first), then prints (mdlPrint). On an A4 layout and in the label
    ''' list ("New") the labels wait for printing. In edit mode the shipment's changes are stored.
    ''' </summary>
    Private Sub printLabel()
        ' In edit mode the shown parcel is saved first. Then the five editable fields of every
        ' parcel are written and the form closes, so nothing new is numbered or printed.
        If EditMode Then
            storePData()
            For Each p In PDatas
                dbExec("UPDATE parcels SET info=?, weight=?, cod=?, codref=?, clientref=? WHERE parcelnr=?", p.Content, MyCDbl_ForSql(p.Weight), MyCDbl_ForSql(p.Cod), p.to_addr.CodRef, p.to_addr.Reference, p.ParcelNr)
            Next
            Close()
            Exit Sub
        End If
        ' The first unselected combo of sender, consignee and range is marked, and nothing is
        ' stored.
        For Each cmb In {cmbSender, cmbConsig, cmbParcelRange}
            If cmb.SelectedIndex = -1 Then SetErrColor(cmb, True) : Exit Sub
        Next
        If Not CheckCod() Then Exit Sub
        ' A zip of the wrong length for the consignee's country opens the zip form. Cancelling (an
        ' empty result) stops the save; otherwise the corrected zip goes into ConsigAddress.
        If Not CheckZipLength(ToCtrCode, ConsigAddress.Zip) Then
            Dim zip As String = ShowZipForm(Me, ConsigAddress.Address, ConsigAddress.City, ConsigAddress.Zip, ToCtrCode)
            If zip = "" Then Exit Sub
            ConsigAddress.Zip = zip
        End If
        ' The matrix is evaluated right before the services are read, so the stored services match
        ' the current choices.
        REFServices.CheckMatrix()
        Dim svcs = REFServices.AllService
        If Not String.IsNullOrEmpty(ekaerValue) Then svcs(SvcID.EKR).Checked = True : svcs(SvcID.EKR).Info = ekaerValue
        Dim count As Integer = Val(txtCount.Text)
        Dim cod As Double = Val(MyCDbl_ForSql(txtCod.Text))
        ' Asks the chosen range for count numbers for this route and COD amount. The last argument
        ' selects the ranges for the two shop services. Nothing means not enough free numbers.
        Dim nrs As String() = GetParcelNrs(cmbParcelRange.SelectedValue, FromCtrCode, ToCtrCode, cod, count, svcs(SvcID.PSS).Checked OrElse svcs(SvcID.PRS).Checked)
        If IsNothing(nrs) Then
            MessageBox.Show(Me, GetMsg("NoFreeParcelNr"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim firsts As New List(Of String)
        Dim ok As Boolean = True
        For i As Integer = 0 To count - 1
            ' With one shipment, only the first parcel starts it. Otherwise every parcel does.
            ' Example with count 3 and numbers A, B and C as one shipment: every row gets firstpnr
            ' A, nr 1, 2 and 3, and pcount 3. Separately: each row is its own first, with nr 1 and
            ' pcount 1.
            Dim first As Boolean = i = 0 OrElse Not chbOneCons.Checked
            If first Then firsts.Add(nrs(i))
            Dim prms As New List(Of Object) From {firsts.Last, If(first, 1, i + 1), If(chbOneCons.Checked, count, 1)}
            prms.AddRange(addrValues(SenderAddress))
            prms.AddRange(addrValues(ConsigAddress))
            ' The COD amount goes only on a shipment's first parcel. Imported is the chosen date
            ' plus the current time of day.
            prms.AddRange({SenderAddress.Email, ConsigAddress.MatchCode, ConsigAddress.Email, ConsigAddress.SMS, If(chbEmail.Checked, 1, 0), If(first, cod, 0), lblCodCurr.Text,
                          txtCodRef.Text, txtClientRef.Text, content.Text, MyCDbl_ForSql(weight.Text), dtpPrintDate.Value.Date.Add(Now.TimeOfDay).ToString(Date_Format), nrs(i)})
            ' Each row with the parcel number is updated and must change exactly one row. Once ok
            ' is False, the AndAlso skips every further statement.
            ok = ok AndAlso dbExec("UPDATE parcels SET firstpnr=?, nr=?, pcount=?, " & String.Format(ADDR_COLS, "from_") & ", " & String.Format(ADDR_COLS, "to_") &
                                   ", from_email=?, to_matchcode=?, email=?, smsnr=?, sendemail=?, cod=?, curr=?, codref=?, clientref=?, info=?, weight=?, imported=? WHERE parcelnr=?", prms.ToArray) = 1
            ' Checked services are stored for each parcel, except those marked OnlyFirst, which
            ' only the first parcel of a shipment gets.
            For Each s In svcs.Where(Function(v) v.Value.Checked AndAlso (first OrElse Not v.Value.OnlyFirst))
                ok = ok AndAlso dbExec("INSERT INTO services (parcelnr, serviceid, info) VALUES (?, ?, ?)", nrs(i), s.Key, s.Value.Info) = 1
            Next
        Next
        ' On any failure all the numbers taken are released together with the given reason, and
        ' nothing is printed.
        If Not ok Then
            DeleteAndFreeParcelNr(Nothing, String.Join(" ", nrs), "frmCreate: the parcel data could not be stored")
            MessageBox.Show(Me, GetMsg("NoParcelData"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        firstPnr = firsts(0)
        ' The first numbers (one per shipment) are printed at once, unless the layout is A4 or the
        ' form was opened as "New"; those labels wait.
        If Not A4Printing AndAlso CStr(Tag) <> "New" Then PrintLabels(Nothing, firsts, Nothing, Me)
        ' Only checked services that have a label picture in the selected language are offered in
        ' the label dialog.
        Dim lbls As Integer() = svcs.Where(Function(v) v.Value.Checked AndAlso labelPicIsAvailable(SelLang, v.Key)).Select(Function(v) v.Key).ToArray
        If Not noLabelMsg AndAlso lbls.Length > 0 Then
            Using frm As New frmServLabels With {.LblLng = SelLang, .PictNrs = lbls}
                frm.ShowDialog(Me)
            End Using
            noLabelMsg = Val(GetXmlAttr("Services", "NoLabelMsg", "", "")) <> 0
        End If
        ' A reset without services keeps the checked services for the next label. The remaining
        ' numbers and the A4 count are then recomputed because numbers and unprinted parcels have
        ' changed.
        ResetForm()
        cmbParcelRange_SelectedIndexChanged(Me, Nothing)
        setTooltipOnPrintA4Button()
    End Sub

#Region "Properties"

    Public ReadOnly Property SenderID As Integer?
        Get
            ' Nothing when no range client is chosen; otherwise the selected client number
            ' converted to an Integer.
            If IsNothing(cmbParcelRange.SelectedValue) Then
                SenderID = Nothing
            Else
                Return CType(cmbParcelRange.SelectedValue, Integer)
            End If
        End Get
    End Property

    Private _DropOffPoint As DropOff.DropoffPoint
    Public ReadOnly Property DropOffPoint As DropOff.DropoffPoint
        Get
            Return _DropOffPoint
        End Get
    End Property

    ''' <summary>
    ''' The point of a parcel shop delivery, chosen in DropOff.FrmSelect among those of the
    ''' consignee's country (those taking COD for a COD parcel); its ID, Nothing when none is chosen.
    ''' </summary>
    Friend Function SelectDropOffPoint() As String
        ' The last argument tells the selector whether the parcel has a nonzero COD. Cancelling
        ' returns Nothing and keeps the point chosen before. OK also replaces the consignee's
        ' contact, phone and e-mail with the recipient entered there.
        Using frm As New DropOff.FrmSelect(ToCtrCode, ConsigAddress.Contact, ConsigAddress.Phone, ConsigAddress.Email, Val(MyCDbl_ForSql(txtCod.Text)) <> 0)
            If frm.ShowDialog(Me) <> DialogResult.OK Then Return Nothing
            _DropOffPoint = frm.Selected
            ConsigAddress.Contact = frm.RecipientName
            ConsigAddress.Phone = frm.RecipientPhone
            ConsigAddress.Email = frm.RecipientEmail
            Return frm.Selected.ID
        End Using
    End Function

#End Region

    Private Sub defaultBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles defaultBtn.Click
        ResetForm(True)
    End Sub

    Private Sub btnDB_Click(sender As Object, e As EventArgs) Handles btnDB.Click
        Using dlg As New frmSelectDB
            ' After another database is chosen, both lists are reloaded from it and the default
            ' sender is selected again.
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                PopulateCMBs()
                SelectCmbItemByClData(cmbSender, cmbSender.Tag, GetDefSender)
                cmbConsig.Focus()
            End If
        End Using
    End Sub

    Private Sub btnChange_Click(sender As Object, e As EventArgs) Handles btnChange.Click

        showAddrChangeForm(False, False)
    End Sub


    Private Sub chbOneCons_CheckedChanged(sender As Object, e As EventArgs) Handles chbOneCons.CheckedChanged
        ' The two grouping boxes exclude each other. allTheSame does not uncheck chbOneCons while
        ' oneConsButtonDeactivated is set.
        If chbOneCons.Checked Then allTheSame.Checked = False
    End Sub

    Private Sub allTheSame_CheckedChanged(sender As Object, e As EventArgs) Handles allTheSame.CheckedChanged
        If allTheSame.Checked And oneConsButtonDeactivated = False Then chbOneCons.Checked = False
    End Sub

    Private Sub count_TextChanged(sender As Object, e As EventArgs) Handles txtCount.TextChanged

        ' Only plain integers from 1 to 99 are kept. "5" passes; "05", "0", "100" and "abc" fail,
        ' because Str(Val) gives " 5", 0, 100 and 0. A failed value is reset to 1, which raises
        ' this handler again and then passes.
        If Trim(Str(Val(txtCount.Text))) <> Trim(txtCount.Text) Or Val(txtCount.Text) < 1 Or 99 < Val(txtCount.Text) Then
            'Nem lehet szám, vagy kisebb, mint 1 vagy nagyobb, mint 99
            txtCount.Text = 1
            txtCount.SelectAll()
        Else
            If EditMode Then
                'Ha szerkesztési üzemmódban vagyunk, akkor engedélyezett ugrálni a csomagok között, amennyiben
                'egynél több akt. csomag van.
                btnPrev.Visible = Val(txtCount.Text) > 1
                ' In edit mode txtCount holds the parcel count, so the Prev/Next buttons appear
                ' only for a shipment of two or more.
                btnNext.Visible = Val(txtCount.Text) > 1
                If btnPrev.Visible Then
                    Dim actPclNr As Double = Val(Mid(txtActNr.Text, 2))
                    If actPclNr = 1 Then
                        'Első elem
                        btnPrev.Enabled = False
                        btnNext.Enabled = True
                    ElseIf actPclNr = Val(txtCount.Text) Then
                        'Utolsó elem
                        btnPrev.Enabled = True
                        btnNext.Enabled = False
                    Else
                        'Közbülső elem
                        btnPrev.Enabled = True
                        btnNext.Enabled = True
                    End If
                End If
            Else
                'A kötegelési kapcsolók csak egynél több csomag esetén láthatók
                If Not oneConsButtonDeactivated Then
                    ' A single parcel cannot be grouped, so both grouping boxes stay hidden for a
                    ' count of 1.
                    allTheSame.Visible = Val(txtCount.Text) > 1
                    chbOneCons.Visible = Val(txtCount.Text) > 1
                End If
            End If
        End If

    End Sub

    Private Sub Combos_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbSender.KeyDown,
                                                                            cmbConsig.KeyDown

        ' Any key closes an open drop-down, so typing is not obstructed by the list.
        If sender.DroppedDown Then sender.DroppedDown = False
    End Sub

    Private Sub Combos_KeyUp(sender As Object, e As KeyEventArgs) Handles cmbSender.KeyUp,
                                                                            cmbConsig.KeyUp
        ' Enter moves on from sender to consignee to count, and switches that side's button to
        ' modify mode.
        If e.KeyCode = Keys.Enter Then

            If sender Is cmbSender Then
                cmbConsig.Focus()
                setBtnChangeMode(True, True)
            ElseIf sender Is cmbConsig Then
                txtCount.Focus()
                setBtnChangeMode(True)
            End If

        End If
    End Sub

    Private Sub create_Activated(sender As Object, e As EventArgs)
        ' Closes a form whose shipment could not be loaded, as soon as it is activated.
        If Opacity = 0 Then Close()
    End Sub


    Private Sub lnkPrinter_Click(sender As Object, e As EventArgs) Handles lnkPrinter.Click
        showPrinterSettings()
    End Sub

    Private Sub frmCreate_GotFocus(sender As Object, e As EventArgs)
    End Sub

    Private Sub btnServices_Click(sender As Object, e As EventArgs) Handles btnServices.Click
        With REFServices
            ' The button toggles the services window. An Opacity of 0 is raised to 1 so the window
            ' can be seen.
            .Visible = Not .Visible
            If .Opacity = 0 Then .Opacity = 1
        End With
    End Sub

    Private Sub pctHelp_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pctHelp.MouseDown
        ' HelpStat drives DrawButton: 0 while pressed, 2 while hovered, 1 outside. Help opens on
        ' mouse up.
        HelpStat = 0
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseEnter(sender As Object, e As EventArgs) Handles pctHelp.MouseEnter
        HelpStat = 2
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseLeave(sender As Object, e As EventArgs) Handles pctHelp.MouseLeave
        HelpStat = 1
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pctHelp.MouseUp
        HelpStat = 2
        pctHelp.Refresh()
        ShowHelp("#_3.7_Címke_nyomtatás")
    End Sub

    Private Sub pctHelp_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pctHelp.Paint
        DrawButton(pctHelp, e.Graphics)
    End Sub

    Private Sub count_Leave(sender As Object, e As EventArgs) Handles txtCount.Leave
        ChangePclCount()
    End Sub

    ''' <summary>
    ''' Keeps the navigation buttons in range. With 3 parcels, "/1" disables Prev, "/3" disables
    ''' Next, and "/2" enables both.
    ''' </summary>
    Private Sub txtActNr_TextChanged(sender As Object, e As EventArgs) Handles txtActNr.TextChanged
        If EditMode Then

            Dim actPclNr As Double = Val(Mid(txtActNr.Text, 2))
            If actPclNr = 1 Then
                'Első elem
                btnPrev.Enabled = False
                btnNext.Enabled = True
            ElseIf actPclNr = Val(txtCount.Text) Then
                'Utolsó elem
                btnPrev.Enabled = True
                btnNext.Enabled = False
            Else
                'Közbülső elem
                btnPrev.Enabled = True
                btnNext.Enabled = True
            End If
        End If
    End Sub

    Private Sub frmCreate_Move(sender As Object, e As EventArgs)
        ' The services window's VisibleChanged handler is run on every move of this form. A move
        ' before Load has created the window is ignored.
        If Not IsNothing(REFServices) Then REFServices.frmServices_VisibleChanged(Nothing, Nothing)
    End Sub

    Private Sub btnRePrint_Click(sender As Object, e As EventArgs) Handles btnRePrint.Click
        RePrintParcel(Me, False)
        setTooltipOnPrintA4Button()
    End Sub

    Private Sub Combos_TextChanged(sender As Object, e As EventArgs) Handles cmbSender.TextChanged, cmbConsig.TextChanged
        If sender Is cmbSender Then
            ' Clearing the text deselects the item and runs the selection logic, which empties the
            ' details and switches the button to new mode.
            If cmbSender.Text = "" Then
                cmbSender.SelectedIndex = -1
                Combos_SelectedIndexChanged(cmbSender, e)
            End If
        ElseIf sender Is cmbConsig Then
            If cmbConsig.Text = "" Then
                cmbConsig.SelectedIndex = -1
                Combos_SelectedIndexChanged(cmbConsig, e)
            End If
        End If
    End Sub


    Private Sub parcelNumber_TextChanged(sender As Object, e As EventArgs) Handles parcelNumber.TextChanged
        If parcelNumber.Text = "" Then
            ' An empty parcel number turns the box red.
            Me.parcelNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Else
            parcelNumber.BackColor = ForeColor
            parcelNumber.ForeColor = BackColor
        End If
    End Sub

    Private Sub btnNewSender_Click(sender As Object, e As EventArgs) Handles btnNewSender.Click
        showAddrChangeForm(False, True)
    End Sub

    ''' <summary>
    ''' The sender's or the consignee's address in frmAddrChange: the chosen one while its button is
    ''' in modify mode or for CS1 (the phone is required then), else a new one in the sender's
    ''' country. The result is chosen; one stored in the address book comes with the lists anew.
    ''' </summary>
    Friend Sub showAddrChangeForm(forCS1 As Boolean, isSender As Boolean)
        Dim cmb As ComboBox = If(isSender, cmbSender, cmbConsig)
        ' The chosen address is edited when its side's button is in modify mode or the call is for
        ' CS1. Otherwise a blank address in the sender's country is opened, or the default country
        ' if there is no sender.
        Dim modify As Boolean = cmb.SelectedIndex > -1 AndAlso (forCS1 OrElse If(isSender, btnNewSender_ModifyMode, btnChange_ModifyMode))
        Dim cd As ClientData = If(modify, If(isSender, SenderAddress, ConsigAddress), New ClientData With {.Country = If(SenderAddress.Country, Countries.This.DefaultCountry?.CtrCode)})
        Dim saved As Boolean
        Using frm As New frmAddrChange With {.ClData = cd, .forCS1 = forCS1, .IsSender = isSender}
            If frm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            cd = frm.ClData
            saved = frm.SaveToDB
        End Using
        ' The country may have changed in the dialog, so the ISO code is derived again.
        cd.IsoCode = UCase(Mid(cd.Country, 1, 2))
        ' An address stored in the address book reloads both lists, then reselects both sides by
        ' CID, keeping the other side's choice.
        If saved Then
            Dim other As String = If(isSender, ConsigAddress.CID, SenderAddress.CID)
            PopulateCMBs()
            SelectCmbItemByClData(cmbSender, cmbSender.Tag, If(isSender, cd.CID, other))
            SelectCmbItemByClData(cmbConsig, cmbConsig.Tag, If(isSender, other, cd.CID))
        ElseIf modify Then
            ' An unsaved change replaces the entry in the Tag array and reruns the selection logic
            ' to show it.
            cmb.Tag(cmb.SelectedIndex) = cd
            Combos_SelectedIndexChanged(cmb, Nothing)
        Else
            ' An unsaved new address is appended to both the Tag array and the items, so they stay
            ' parallel. Selecting the returned index runs the selection logic.
            cmb.Tag = If(CType(cmb.Tag, ClientData()), {}).Concat({cd}).ToArray
            cmb.SelectedIndex = cmb.Items.Add(clientText(cd))
        End If
    End Sub

    Private Sub btnPrintA4_Click(sender As Object, e As EventArgs) Handles btnPrintA4.Click
        If Not IsNothing(positioner) Then
            ' The start position is the label clicked on the sheet, or 1 when no positioner
            ' exists.
            A4InitPos = positioner.Position
        Else
            A4InitPos = 1
        End If
        ' The form stays disabled while the waiting labels print.
        Me.Enabled = False
        PrintLabels(Nothing, Nothing, Nothing, Nothing, False, Nothing, True)
        Me.Enabled = True
        setTooltipOnPrintA4Button()
    End Sub

    ''' <summary>
    ''' The A4 button tells how many labels it prints: the live parcels not printed yet.
    ''' </summary>
    Private Sub setTooltipOnPrintA4Button()
        ' Counts parcels that are neither printed nor deleted. A failed query shows 0.
        Dim dt As DataTable = dbQuery("SELECT COUNT(*) FROM parcels WHERE (printed IS NULL OR printed='') AND (deleted IS NULL OR deleted='')")
        ToolTip1.SetToolTip(btnPrintA4, String.Format(GetMsg("A4LabelCount"), If(IsNothing(dt), 0, dt.Rows(0)(0))))
    End Sub

    Private Sub lblPP4x4_1_Click(sender As Object, e As EventArgs) Handles lblPP2x2_1.Click,
        lblPP2x2_2.Click, lblPP2x2_3.Click, lblPP2x2_4.Click, lblPP4x1_1.Click, lblPP4x1_2.Click, lblPP4x1_3.Click,
        lblPP4x1_4.Click
        positioner.SetPos(sender)
    End Sub

    Private Sub setBtnChangeMode(modifyMode As Boolean, Optional isSender As Boolean = False)
        If isSender Then
            ToolTip1.SetToolTip(Me.btnNewSender, IIf(modifyMode, modifyMsg, newMsg))
            btnNewSender_ModifyMode = modifyMode
        Else
            ToolTip1.SetToolTip(Me.btnChange, IIf(modifyMode, modifyMsg, newMsg))
            btnChange_ModifyMode = modifyMode
        End If
    End Sub

    Private Sub pctSetPrinter_Click(sender As Object, e As EventArgs) Handles pctSetPrinter.Click
        showPrinterSettings()
    End Sub

    Private Sub showPrinterSettings()
        Using frm As New frmPrintingTestPage
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub chbLateDelivery_VisibleChanged(sender As Object, e As EventArgs) Handles chbLateDelivery.VisibleChanged
        ' A hidden late delivery box is unchecked, which through CheckedChanged also clears
        ' service 23.
        If Not chbLateDelivery.Visible Then chbLateDelivery.Checked = False
    End Sub

    Private Sub chbLateDelivery_CheckedChanged(sender As Object, e As EventArgs) Handles chbLateDelivery.CheckedChanged
        If Not IsNothing(REFServices) Then
            ' Service 23 follows the box, and the matrix is evaluated again. Before Load creates
            ' the services window, nothing happens.
            REFServices.AllService(23).Checked = chbLateDelivery.Checked
            REFServices.CheckMatrix()
        End If
    End Sub

    Friend Enum StoreOperationType
        Save
        Order
    End Enum

    Friend Enum detailsType
        Sender
        Consignee
    End Enum

    Private _storeOperation As StoreOperationType
    Friend ReadOnly Property StoreOperation As StoreOperationType
        Get
            Return _storeOperation
        End Get
    End Property

    Private Sub btnEKAER_Click(sender As Object, e As EventArgs) Handles btnEKAER.Click
        getEKAERValue()
    End Sub

    Private Function getEKAERValue() As Boolean
        ' OK with a value stores it and returns True. OK with an empty value clears the stored
        ' value. Cancel leaves it unchanged. Both of the last two return False.
        Using frm = New Utility.FrmInputVal("EKÁER", ekaerValue)
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                If Not String.IsNullOrEmpty(frm.Value) Then
                    ekaerValue = frm.Value
                    Return True
                End If
                ekaerValue = Nothing
            End If
        End Using
        Return False
    End Function

    Private Sub frmCreate_MouseMove(sender As Object, e As MouseEventArgs)
        Try
        Catch
        End Try

    End Sub

    Private Sub chbCodByCard_CheckedChanged(sender As Object, e As EventArgs) Handles chbCodByCard.CheckedChanged
        ' Unchecking one payment method checks the other, so at least one stays checked. The
        ' matrix is evaluated only while the services window is shown.
        If Not chbCodByCard.Checked Then chbCodByCash.Checked = True
        If REFServices?.Visible Then REFServices.CheckMatrix()
    End Sub

    Private Sub chbCodByCash_CheckedChanged(sender As Object, e As EventArgs) Handles chbCodByCash.CheckedChanged
        If Not chbCodByCash.Checked Then chbCodByCard.Checked = True
        If REFServices?.Visible Then REFServices.CheckMatrix()
    End Sub

    Private Sub txtCod_TextChanged(sender As Object, e As EventArgs)
        ' The COD service is checked exactly when the amount is nonzero. "" and "0" both leave it
        ' unchecked.
        REFServices.AllService(SvcID.COD).Checked = Val(MyCDbl_ForSql(txtCod.Text)) <> 0
        REFServices.CheckMatrix()
    End Sub

    Private Sub txtCod_LostFocus(sender As Object, e As EventArgs)
        CheckCod()
    End Sub

    ''' <summary>
    ''' The COD amount by the rule of the consignee's country (services.xml COD), rounded by RoundCod:
    ''' 1234 becomes 1235 where the step is 5. An amount that is no number, above the country's
    ''' maximum or to a country without COD turns the box red with the reason as its tip: False.
    ''' </summary>
    Private Function CheckCod() As Boolean
        Dim err As String = Nothing
        Dim cod As Double
        Dim codItem As Services.CODItem = Services.ServicesUtil.Instance.GetCODRecord(ToCtrCode)
        ' An empty amount or a zero amount is accepted without error. A comma is read as the
        ' decimal point, so "12,5" is 12.5.
        If txtCod.Text.Trim = "" Then
        ElseIf Not Double.TryParse(txtCod.Text.Replace(",", "."), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, cod) Then
            err = GetMsg("OnlyNumber")
        ElseIf cod = 0 Then
        ElseIf IsNothing(codItem) Then
            err = GetMsg("NoCODAllowed")
        ElseIf cod > codItem.Max Then
            err = GetMsg("MaxCod").Replace("#MaxValue#", codItem.Max)
        ElseIf RoundCod(cod, codItem) <> cod Then
            ' The rounded amount is written back, which raises txtCod_TextChanged again. The
            ' amount still counts as valid, so the result stays True.
            txtCod.Text = RoundCod(cod, codItem).ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        If IsNothing(err) Then txtCod.BackColor = ForeColor Else SetErrColor(txtCod, True)
        ToolTip1.SetToolTip(txtCod, err)
        Return IsNothing(err)
    End Function

    Private Sub weight_LostFocus(sender As Object, e As EventArgs)
        ' On leaving the weight box, its text is replaced with the MyCDbl_ForSql form of itself.
        weight.Text = MyCDbl_ForSql(weight.Text)
    End Sub

    Private Sub btnPNRangeOrder_Click(sender As Object, e As EventArgs) Handles btnPNRangeOrder.Click
        Using frm = New frmPNRangeOrder(cmbParcelRange.SelectedValue, Zone > 2)
            frm.ShowDialog(Me)
        End Using
        ' After the range order dialog closes, the remaining numbers are recomputed for the chosen
        ' client and route.
        cmbParcelRange_SelectedIndexChanged(Me, Nothing)
    End Sub

End Class
