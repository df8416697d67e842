' Holds one import setting in parts: source and parsing (General), the auto-import folder, FTP,
' what to do after an import, and the column mappings for sender, consignee and parcel. Every
' method works by reflection over public fields, so a field added to a part type is created empty,
' loaded and saved, and for the mappings read by LoadData, without further code. Settings live as
' Settings elements, keyed by Name, in one XML file that GetNames, Load, Save and Delete all open
' through OpenXmlFile.
Imports System.Text
Imports System.Xml
Imports BRIRODOR.Utility
Public Class PclImportData
    Public General As General_Type
    Public AutoImport As AutoImport_Type
    Public Ftp As Ftp_Type
    Public AfterImport As AfterImport_Type
    Public Sender As AddressData_Type
    Public Consignee As AddressData_Type
    Public Parcel As Parcel_Type

    Private Const FLAGS = Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase

    ''' <summary>
    ''' Every part and every field mapping is there, empty.
    ''' </summary>
    Public Sub New()
        ' Each part is created and each of its FieldData mappings is set to an empty one, so code
        ' reading Link or DefText never meets Nothing, even for parts that Load finds no element
        ' for.
        For Each f In GetType(PclImportData).GetFields
            Dim part As Object = Activator.CreateInstance(f.FieldType)
            For Each fd In f.FieldType.GetFields.Where(Function(x) x.FieldType Is GetType(FieldData))
                fd.SetValue(part, New FieldData("", ""))
            Next
            f.SetValue(Me, part)
        Next
    End Sub

    ''' <summary>
    ''' The field of a part by name, case ignored (Nothing when the part has none).
    ''' </summary>
    Public Shared Function FieldOf(part As Object, name As String) As Reflection.FieldInfo
        ' IgnoreCase lets a mapping name such as HouseNumberinfo find a field cased differently.
        Return part.GetType.GetField(name, FLAGS)
    End Function

    ''' <summary>
    ''' The names of the saved settings of one kind (WType PDI: parcels, CDI: client data) in the
    ''' settings file (IWTempl.xml of the program folder).
    ''' </summary>
    Public Shared Function GetNames(settingsFile As String, wType As String) As String()
        Dim doc As XmlDocument = OpenXmlFile(settingsFile, False)
        If IsNothing(doc) Then Return New String() {}
        ' A missing WType attribute reads as "", so such a setting matches no kind.
        Return doc.DocumentElement.SelectNodes("Settings").Cast(Of XmlElement).Where(Function(n) n.GetAttribute("WType") = wType).Select(Function(n) n.GetAttribute("Name")).ToArray
    End Function

    Private Shared Function findNode(doc As XmlDocument, name As String) As XmlElement
        ' Returns Nothing when the file couldn't be opened or holds no setting of that name; the
        ' first match wins.
        Return doc?.DocumentElement.SelectNodes("Settings").Cast(Of XmlElement).FirstOrDefault(Function(n) n.GetAttribute("Name") = name)
    End Function

    ''' <summary>
    ''' A saved setting: each part is an element of Settings (AutoImport inside General), its
    ''' values are attributes, and each field mapping an element with Link and DefText. Nothing
    ''' when there is no setting of that name.
    ''' </summary>
    Public Shared Function Load(settingsFile As String, name As String) As PclImportData
        Dim node As XmlElement = findNode(OpenXmlFile(settingsFile, False), name)
        If IsNothing(node) Then Return Nothing
        Dim res As New PclImportData
        For Each f In GetType(PclImportData).GetFields
            Dim el = TryCast(node.SelectSingleNode(If(f.Name = "AutoImport", "General/AutoImport", f.Name)), XmlElement)
            ' A part with no element keeps the empty values from the constructor.
            If IsNothing(el) Then Continue For
            Dim part As Object = f.GetValue(res)
            For Each pf In part.GetType.GetFields
                ' A missing attribute reads as "", so a string becomes "" and a Boolean becomes
                ' False.
                Dim v As String = el.GetAttribute(pf.Name)
                If pf.FieldType Is GetType(FieldData) Then
                    Dim m = TryCast(el.SelectSingleNode(pf.Name), XmlElement)
                    If Not IsNothing(m) Then pf.SetValue(part, New FieldData(m.GetAttribute("Link"), m.GetAttribute("DefText")))
                ElseIf pf.FieldType Is GetType(Boolean) Then
                    pf.SetValue(part, v = "1")
                ElseIf pf.FieldType Is GetType(Encoding) Then
                    ' Save writes Encoding.WebName, such as "utf-8", which GetEncoding reads back;
                    ' an empty value means UTF-8.
                    pf.SetValue(part, If(v = "", Encoding.UTF8, Encoding.GetEncoding(v)))
                Else
                    ' Any part's field named Password is decrypted, General's and Ftp's alike, and
                    ' an empty one stays empty.
                    pf.SetValue(part, If(pf.Name = "Password" AndAlso v <> "", CryptoUtil.Decrypt(v), v))
                End If
            Next
        Next
        Return res
    End Function

    ''' <summary>
    ''' Saves the setting under the name (replacing one of the same name) in the form Load reads;
    ''' passwords are stored encrypted.
    ''' </summary>
    Public Sub Save(settingsFile As String, name As String, wType As String)
        Dim doc As XmlDocument = OpenXmlFile(settingsFile, False)
        If IsNothing(doc) Then
            doc = New XmlDocument
            ' With no readable file, a new document with root IWTempl is started.
            doc.LoadXml("<?xml version=""1.0"" encoding=""utf-8""?><IWTempl/>")
        End If
        Dim old As XmlElement = findNode(doc, name)
        If Not IsNothing(old) Then doc.DocumentElement.RemoveChild(old)
        Dim node As XmlElement = doc.DocumentElement.AppendChild(doc.CreateElement("Settings"))
        node.SetAttribute("Name", name)
        node.SetAttribute("WType", wType)
        For Each f In GetType(PclImportData).GetFields
            Dim el As XmlElement = doc.CreateElement(f.Name)
            ' AutoImport goes into the General element, which an earlier pass of this loop must
            ' already have appended.
            CType(If(f.Name = "AutoImport", node("General"), node), XmlElement).AppendChild(el)
            Dim part As Object = f.GetValue(Me)
            For Each pf In part.GetType.GetFields
                Dim v As Object = pf.GetValue(part)
                If TypeOf v Is FieldData Then
                    Dim m As XmlElement = el.AppendChild(doc.CreateElement(pf.Name))
                    m.SetAttribute("Link", v.Link)
                    m.SetAttribute("DefText", v.DefText)
                ElseIf TypeOf v Is Boolean Then
                    el.SetAttribute(pf.Name, If(v, "1", "0"))
                ElseIf TypeOf v Is Encoding Then
                    ' Stored by WebName so that Load can read it back with Encoding.GetEncoding.
                    el.SetAttribute(pf.Name, v.WebName)
                Else
                    ' An empty password is stored as it is, matching Load.
                    el.SetAttribute(pf.Name, If(pf.Name = "Password" AndAlso v <> "", CryptoUtil.Encrypt(v), v))
                End If
            Next
        Next
        doc.Save(settingsFile)
    End Sub

    Public Shared Sub Delete(settingsFile As String, name As String)
        Dim doc As XmlDocument = OpenXmlFile(settingsFile, False)
        Dim node As XmlElement = findNode(doc, name)
        ' With no such setting, or no file, nothing is written.
        If IsNothing(node) Then Exit Sub
        doc.DocumentElement.RemoveChild(node)
        doc.Save(settingsFile)
    End Sub

    Public Class General_Type
        ''' <summary>
        ''' DB selects the ODBC table in LoadData.GetData; anything else reads a delimited text
        ''' file.
        ''' </summary>
        Public [Type] As String
        ''' <summary>
        ''' A file path, or an ODBC connection string when it contains "=".
        ''' </summary>
        Public Fpath As String
        Public Username As String
        Public Password As String
        Public Table As String
        Public CodePage As Encoding
        ''' <summary>
        ''' Read with Char.Parse, so it must be exactly one character.
        ''' </summary>
        Public SplitChar As String
        Public NoHeader As Boolean
        Public ClientNr As String
        ''' <summary>
        ''' When counts are expanded, keeps the COD and its reference on the first parcel only.
        ''' </summary>
        Public CodToFirstParcel As Boolean
    End Class
    Public Class AutoImport_Type
        Public Enabled As Boolean
        Public Folder As String
        Public Pattern As String
    End Class
    Public Class Ftp_Type
        Public Host As String
        Public Username As String
        Public Password As String
        Public RemoteDir As String
        Public SaveDir As String
    End Class
    Public Class AfterImport_Type
        Public Print As Boolean
        Public Delete As Boolean
        Public Move As Boolean
        Public FoldersByDate As Boolean
        Public SaveFolder As String
    End Class
    Public Class AddressData_Type
        ''' <summary>
        ''' Field names are those of ClientData, matched without regard to case when LoadData fills
        ''' sender and consignee.
        ''' </summary>
        Public MatchCode As FieldData
        Public Name As FieldData
        Public Address As FieldData
        Public HouseNumber As FieldData
        Public HouseNumberinfo As FieldData
        Public City As FieldData
        Public Zip As FieldData
        Public Country As FieldData
        Public Contact As FieldData
        Public Phone As FieldData
        Public Email As FieldData
        Public SMS As FieldData
    End Class
    Public Class Parcel_Type
        ''' <summary>
        ''' Parsed by LoadData.ParsePclCountInfo as n or k/n.
        ''' </summary>
        Public Count As FieldData
        Public Content As FieldData
        Public Imported As FieldData
        Public Weight As FieldData
        Public Cod As FieldData
        Public CodRef As FieldData
        Public ClientRef As FieldData
        Public Services As FieldData
        Public ClientNr As FieldData
        Public SenderIdentityCardNumber As FieldData
    End Class
    Public Class FieldData
        ''' <summary>
        ''' The source column name (a header, or an index with NoHeader); DefText is used when this
        ''' is empty or not in the source.
        ''' </summary>
        Public Link As String
        Public DefText As String

        Public Sub New(link As String, defText As String)
            Me.Link = link
            Me.DefText = defText
        End Sub
    End Class
End Class
