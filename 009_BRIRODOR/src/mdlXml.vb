' Reads and writes attributes and nodes in XML configuration files through System.Xml, reporting
' failures with message boxes and returning Nothing or a default instead of throwing. Each lookup
' or update has an overload taking a file name, which loads the file with OpenXmlFile and then
' calls the overload taking an XmlDocument. SetXmlAttr builds missing element paths through
' CreateNode. Saves go through SaveXmlFile, which also copies a file saved beside the user config
' to the common config path.
Imports System.IO
Imports System.Xml
Imports BRIRODOR.Utility

Public Module mdlXml

    ''' <summary>
    ''' An empty FName falls back to the user config path; a load failure returns Nothing, with a
    ''' message box only when WithError is True.
    ''' </summary>
    Public Function OpenXmlFile(Optional FName As String = "", Optional WithError As Boolean = True) As XmlDocument

        If String.IsNullOrEmpty(FName) Then
            FName = ConfigMaintenance.This.UserConfigPath
        End If

        Dim xmlDoc As XmlDocument = Nothing
        xmlDoc = New XmlDocument()
        Try
            xmlDoc.Load(FName)
        Catch ex As Exception
            If WithError Then
                MessageBox.Show("Missing or corrupt file: " & FName & ". " & ex.Message, "File error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return Nothing
        End Try

        Return xmlDoc

    End Function
    ''' <summary>
    ''' The target path comes from the document's BaseURI, so a document with no base URI fails in
    ''' the first Try; the result stays False unless that save succeeds.
    ''' </summary>
    Public Function SaveXmlFile(xmlDoc As XmlDocument) As Boolean

        Dim str As String = Nothing
        Try
            str = New Uri(xmlDoc.BaseURI).LocalPath
            xmlDoc.Save(str)
            SaveXmlFile = True
        Catch ex As Exception
            MessageBox.Show($"Unable to save xml file to {str}, error: {ex.Message}", "Internal error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' A file saved in the user config directory is also written to the common config path, and
        ' a failure there turns the result back to False.
        If Not IsNothing(ConfigMaintenance.This.UserConfigPath) Then
            If Path.GetDirectoryName(str) = Path.GetDirectoryName(ConfigMaintenance.This.UserConfigPath) Then
                Try
                    xmlDoc.Save(ConfigMaintenance.This.CommonConfigPath)
                Catch ex As Exception
                    SaveXmlFile = False
                    MessageBox.Show($"Unable to save xml file to {ConfigMaintenance.This.CommonConfigPath}, error: {ex.Message}", "Internal error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

    End Function
    ''' <summary>
    ''' NodeName is an XPath relative to the root element; a null document, missing node or missing
    ''' attribute each return DefValue, e.g. ("Login", "LastUser", doc, "admin") gives "admin" when
    ''' Login lacks LastUser.
    ''' </summary>
    Public Function GetXmlAttr(NodeName As String, AttrName As String, Xmldoc As XmlDocument, Optional DefValue As String = "") As String

        If IsNothing(Xmldoc) Then
            MessageBox.Show("Missing or corrupt xml file.", "File error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return DefValue
        End If

        Dim xn As XmlNode = Xmldoc.DocumentElement.SelectSingleNode(NodeName)
        If IsNothing(xn) Then Xmldoc = Nothing : Return DefValue

        Dim xa As XmlAttribute = xn.Attributes(AttrName)
        If IsNothing(xa) Then Xmldoc = Nothing : Return DefValue

        Return xa.Value

    End Function
    Public Function GetXmlAttr(NodeName As String, AttrName As String, Optional FName As String = "", Optional DefValue As String = "") As String
        Return GetXmlAttr(NodeName, AttrName, OpenXmlFile(FName), DefValue)
    End Function

    Public Function GetXmlNodeList(MyXPath As String, XmlDoc As XmlDocument) As XmlNodeList
        If IsNothing(XmlDoc) Then
            MessageBox.Show("Missing or corrupt xml file.", "File error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If

        Dim NeList As XmlNodeList = XmlDoc.DocumentElement.SelectNodes(MyXPath)
        If IsNothing(NeList) Then Return Nothing
        ' An empty match becomes Nothing, so callers test only for Nothing and GetXmlNode can take
        ' element 0 without checking the count.
        If NeList.Count = 0 Then Return Nothing

        Return NeList

    End Function
    Public Function GetXmlNode(MyXPath As String, XmlDoc As XmlDocument) As XmlNode
        ' Returns quietly here, whereas GetXmlNodeList would show a message box for a null
        ' document.
        If IsNothing(XmlDoc) Then Return Nothing

        Dim NeList As XmlNodeList = GetXmlNodeList(MyXPath, XmlDoc)
        If IsNothing(NeList) Then Return Nothing

        GetXmlNode = NeList(0)
        NeList = Nothing

    End Function
    Public Function GetXmlNode(MyXPath As String, Optional FName As String = "") As XmlNode
        Return GetXmlNode(MyXPath, OpenXmlFile(FName))
    End Function
    Public Function GetXmlNodeList(MyXPath As String, Optional FName As String = "") As XmlNodeList
        Return GetXmlNodeList(MyXPath, OpenXmlFile(FName))
    End Function

    ''' <summary>
    ''' Missing elements and the attribute are created before assignment; this overload does not
    ''' save the attribute, so the caller must call SaveXmlFile.
    ''' </summary>
    Public Sub SetXmlAttr(NodeName As String, AttrName As String, AttrVal As String, ByRef XmlDoc As XmlDocument)

        If IsNothing(XmlDoc) Then
            MessageBox.Show("Missing or corrupt xml file.", "File error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim xn As XmlNode = XmlDoc.DocumentElement.SelectSingleNode(NodeName)

        If IsNothing(xn) Then
            CreateNode(XmlDoc, NodeName)
            ' CreateNode strips a leading or trailing slash, so the lookup is repeated on the
            ' trimmed path, e.g. "/Login/" is found as "Login".
            xn = XmlDoc.DocumentElement.SelectSingleNode(NodeName.Trim("/"c))
        End If

        Dim xa As XmlAttribute = xn.Attributes(AttrName)

        If IsNothing(xa) Then
            xn.Attributes.Append(CType(XmlDoc.CreateNode(XmlNodeType.Attribute, AttrName, ""), XmlAttribute))
            xa = xn.Attributes(AttrName)
        End If

        xa.Value = AttrVal

    End Sub
    Public Sub SetXmlAttr(NodeName As String, AttrName As String, AttrVal As String, Optional FName As String = "")
        Dim xmlDoc As XmlDocument = OpenXmlFile(FName)

        If Not IsNothing(xmlDoc) Then
            SetXmlAttr(NodeName, AttrName, AttrVal, xmlDoc)
            SaveXmlFile(xmlDoc)
        End If

    End Sub

    ''' <summary>
    ''' Creates each missing segment under its parent: for "A/B", A goes under the root, then the
    ''' parent of B is Mid("/A/B", 2, 4 - 1 - 2) = "A".
    ''' </summary>
    Private Sub CreateNode(ByRef MyXmlDoc As XmlDocument, strNode As String)

        If strNode.StartsWith("/") Then strNode = Mid(strNode, 2)
        If strNode.EndsWith("/") Then strNode = Mid(strNode, 1, Len(strNode) - 1)

        Dim arrNode() As String = Split(strNode, "/")
        Dim p As String = ""

        Dim xn_c As XmlNode
        Dim xn As XmlNode = MyXmlDoc.DocumentElement

        For Each strNode In arrNode
            p = p & "/" & strNode
            xn_c = MyXmlDoc.DocumentElement.SelectSingleNode(Mid(p, 2))
            If IsNothing(xn_c) Then
                ' Only the first segment equals the accumulated path, so its parent is the root
                ' element.
                If arrNode.Length = 1 Or strNode = Mid(p, 2) Then
                    xn_c = MyXmlDoc.DocumentElement
                Else
                    xn_c = MyXmlDoc.DocumentElement.SelectSingleNode(Mid(p, 2, Len(p) - Len(strNode) - 2))
                End If
                xn = MyXmlDoc.CreateNode(XmlNodeType.Element, strNode, "")
                xn_c.AppendChild(xn)
            End If
        Next

        ' Saves straight away, so the file overload of SetXmlAttr writes once here and again after
        ' setting the attribute.
        SaveXmlFile(MyXmlDoc)

    End Sub

End Module
