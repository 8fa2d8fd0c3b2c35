' Reads and writes an XML settings file whose Settings root holds one element per named entry,
' each with Server, DataBase and two update-path sub-elements. Constructing with a path runs
' ReadINIfile, which parses the file into the public Sections list of Node objects and copies the
' entry named DB into the four properties. SaveINIfile goes the other way: createRootNode and
' loopNodes rebuild the document from Sections, and the file is overwritten. The properties and
' Sections are separate state, so assigning Server or another property changes nothing that
' SaveINIfile writes.
Imports System.Xml

Public Class LibINIxml

    Private allNodes As Boolean = False
    Private mINIfile As String
    ''' <summary>
    ''' Public, so entries can be added or edited between a read and SaveINIfile.
    ''' </summary>
    Public Sections As New List(Of Node)

    Private mServer As String
    Private mDataBase As String
    Private mUpdClientPath As String
    Private mUpdAdminPath As String

    ''' <summary>
    ''' Used only when saving. ReadINIfile parses into its own local document.
    ''' </summary>
    Private xmlDoc As New XmlDocument
    Private oElmntRoot As XmlElement

    Private Property INIfile() As String
        Get
            Return mINIfile
        End Get
        Set(ByVal value As String)
            Dim iniFl As New IO.FileInfo(value)
            If iniFl.Exists = True Then
                mINIfile = value
                Try
                    ' The file is read only while allNodes is False. Any exception is swallowed
                    ' here, although ReadINIfile already catches its own errors and shows a
                    ' message box.
                    If Not allNodes Then
                        ReadINIfile()
                    End If
                Catch ex As Exception
                End Try
            Else
                mINIfile = Nothing
                ' Clears the stored path before throwing, so nothing later is read or saved
                ' against the missing file.
                Throw New FileNotFoundException
            End If
        End Set
    End Property

    Public ReadOnly Property INIfileName() As String
        Get
            Dim iniFl As New IO.FileInfo(mINIfile)
            If iniFl.Exists = True Then
                Return iniFl.Name
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property INIfilePath() As String
        Get
            Dim iniFl As New IO.FileInfo(mINIfile)
            If iniFl.Exists = True Then
                Return iniFl.DirectoryName
            Else
                Return ""
            End If
        End Get
    End Property

    Public Property Server() As String
        Get
            Return mServer
        End Get
        Set(ByVal value As String)
            mServer = value
        End Set
    End Property

    Public Property DataBase() As String
        Get
            Return mDataBase
        End Get
        Set(ByVal value As String)
            mDataBase = value
        End Set
    End Property
    'UpdClientPath
    Public Property UpdClientPath() As String
        Get
            Return mUpdClientPath
        End Get
        Set(ByVal value As String)
            mUpdClientPath = value
        End Set
    End Property
    'UpdAdminPath
    Public Property UpdAdminPath() As String
        Get
            Return mUpdAdminPath
        End Get
        Set(ByVal value As String)
            mUpdAdminPath = value
        End Set
    End Property

    Public Sub New()


    End Sub

    Public Sub New(ByVal _mINIfile As String)
        INIfile = _mINIfile
    End Sub
    Private Function ReadINIfile() As Boolean
        Try
            Dim xmlDoc As XmlDocument = New XmlDocument()
            Dim NL As XmlNodeList

            ' With no resolver, Load does not fetch external DTDs or entities that the file refers
            ' to.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(INIfile)

            ' Matches only a document element named Settings. Any other root leaves Sections empty
            ' after the Clear below, and the four fields keep their earlier values.
            NL = xmlDoc.SelectNodes("/Settings")

            Sections.Clear()

            For Each node As XmlNode In NL
                Dim cn_Name = node.Name
                For Each c_node As XmlNode In node.ChildNodes
                    Dim c_nn = c_node.Name
                    Dim N As Node

                    ' Sub-elements are taken by position, not by name. With exactly two, they are
                    ' Server and DataBase and the update paths become empty. Otherwise the first
                    ' four are used. Example: entry DB with sub-elements Server s and DataBase d
                    ' gives Node("DB", "s", "d", "", ""). An entry with fewer than two
                    ' sub-elements, or exactly three, gets Nothing from Item, and InnerText then
                    ' throws into the Catch below.
                    If c_node.ChildNodes.Count = 2 Then
                        N = New Node(c_nn, c_node.ChildNodes.Item(0).InnerText, c_node.ChildNodes.Item(1).InnerText, "", "")
                    Else
                        N = New Node(c_nn, c_node.ChildNodes.Item(0).InnerText, c_node.ChildNodes.Item(1).InnerText, c_node.ChildNodes.Item(2).InnerText, c_node.ChildNodes.Item(3).InnerText)
                    End If

                    Sections.Add(N)

                Next
            Next
            'Get DB server and name
            For i = 0 To Sections.Count - 1
                ' The first entry named DB, in any letter case, fills the properties. Later DB
                ' entries and other names remain only in Sections.
                If Sections(i).Name.ToUpper = "DB" Then
                    mServer = Sections(i).Server
                    mDataBase = Sections(i).DataBase
                    mUpdClientPath = Sections(i).UpdClientPath
                    mUpdAdminPath = Sections(i).UpdAdminPath
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' Any read or parse failure is shown in a message box and reported as False. Sections
            ' may still hold the entries added before the failure.
            MsgBox(ex.ToString)
            Return False
        End Try

    End Function
    Public Function SaveINIfile() As Boolean

        Try

            ' RemoveAll empties the shared document, so each save starts from scratch. The
            ' declaration goes first, then the Settings root built from Sections.
            xmlDoc.RemoveAll()

            xmlDoc.AppendChild(xmlDoc.CreateProcessingInstruction("xml", "version='1.0' encoding='UTF-8'"))
            createRootNode()
            xmlDoc.Save(INIfile)
            Return True

        Catch ex As Exception
            MsgBox(ex.ToString)
            Return False
        End Try
    End Function

    Private Sub createRootNode()

        Try

            oElmntRoot = xmlDoc.CreateElement("Settings")
            xmlDoc.AppendChild(oElmntRoot)

            loopNodes(oElmntRoot)

        Catch ex As Exception
            ' Rethrows to SaveINIfile, whose Catch shows the message and returns False.
            Throw
        End Try
    End Sub

    Private Sub loopNodes(ByVal oElmntParent As XmlElement)
        Dim oElementChildren As XmlElement
        Dim oELmntData As XmlElement

        Dim oElemntAttribute As XmlElement

        For Each item As Node In Sections

            ' The entry name becomes the element name, so it must be a valid XML name. Otherwise
            ' CreateElement throws and the save reports False. Sub-elements are written in the
            ' fixed order that ReadINIfile reads by position.
            oElementChildren = xmlDoc.CreateElement(item.Name)
            oElmntParent.AppendChild(oElementChildren)

            oElemntAttribute = xmlDoc.CreateElement("Server")
            oElemntAttribute.InnerText = item.Server
            oElementChildren.AppendChild(oElemntAttribute)

            oELmntData = xmlDoc.CreateElement("DataBase")
            oELmntData.InnerText = item.DataBase
            oElementChildren.AppendChild(oELmntData)

            oELmntData = xmlDoc.CreateElement("UpdClientPath")
            oELmntData.InnerText = item.UpdClientPath
            oElementChildren.AppendChild(oELmntData)

            oELmntData = xmlDoc.CreateElement("UpdAdminPath")
            oELmntData.InnerText = item.UpdAdminPath
            oElementChildren.AppendChild(oELmntData)

        Next
    End Sub

End Class

''' <summary>
''' Plain holder for one settings entry: its element name and four text values. The parameterless
''' constructor leaves every field Nothing.
''' </summary>
Public Class Node
    Public Server As String
    Public DataBase As String
    Public Name As String
    Public UpdClientPath As String
    Public UpdAdminPath As String


    Public Sub New(ByVal NodeName As String, ByVal Server As String, ByVal DataBase As String, ByVal UpdClientPath As String, ByVal UpdAdminPath As String)
        Me.Name = NodeName
        Me.Server = Server
        Me.DataBase = DataBase
        Me.UpdClientPath = UpdClientPath
        Me.UpdAdminPath = UpdAdminPath
    End Sub


    Public Sub New()

    End Sub
End Class
