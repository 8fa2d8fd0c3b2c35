''' <summary>
''' Keeps four values from the Setup section of an INI file (Server, DataBase, TR, UpdateDir) in
''' fields and writes each change straight back to disk. Only the path constructor loads a file. It
''' creates the INIFile.INIFile parser, then assigns the private INIfile property, whose setter
''' loads the file and calls ReadINIfile to fill the fields. Each public setter stores its value and
''' calls SaveINIfile, which updates the parsed keys or rebuilds the section and then rewrites the
''' file. Reading and saving share oINI and the path in mINIfile.
''' </summary>
Public Class LibINI
    Private oINI As INIFile.INIFile
    Private mINIfile As String
    Private mServer As String
    Private mDataBase As String
    ''' <summary>
    ''' Default used until ReadINIfile runs. A read that finds no TR key sets it to an empty string,
    ''' not back to this default.
    ''' </summary>
    Private mTR As String = "TV"
    Private mUpdateDir As String = ""

    Private Property INIfile() As String
        Get
            Return mINIfile
        End Get
        Set(ByVal value As String)
            ' The existence check comes first, so a missing file never reaches LoadFile. Instead
            ' the path is cleared to Nothing and FileNotFoundException is thrown.
            Dim iniFl As New IO.FileInfo(value)
            If iniFl.Exists = True Then
                mINIfile = value
                Try
                    ' oINI must already exist here, which is why both constructors create it
                    ' before assigning INIfile. Load and parse errors are rethrown to the caller
                    ' unchanged.
                    oINI.LoadFile(mINIfile)
                    ReadINIfile()
                Catch ex As Exception
                    Throw
                End Try
            Else
                mINIfile = Nothing
                Throw New FileNotFoundException
            End If
        End Set
    End Property

    Public ReadOnly Property INIfileName() As String
        Get
            ' Needs a stored path. The file is checked again on each call, so a file deleted after
            ' loading gives an empty string.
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
            ' Each assignment rewrites the whole file, so setting all four properties writes it
            ' four times.
            SaveINIfile()
        End Set
    End Property

    Public Property DataBase() As String
        Get
            Return mDataBase
        End Get
        Set(ByVal value As String)
            mDataBase = value
            SaveINIfile()
        End Set
    End Property

    Public Property TR() As String
        Get
            Return mTR
        End Get
        Set(ByVal value As String)
            mTR = value
            SaveINIfile()
        End Set
    End Property
    Public Property UpdateDir() As String
        Get
            Return mUpdateDir
        End Get
        Set(ByVal value As String)
            mUpdateDir = value
            SaveINIfile()
        End Set
    End Property

    Public Sub New()
        oINI = New INIFile.INIFile
    End Sub

    Public Sub New(ByVal _mINIfile As String)
        oINI = New INIFile.INIFile
        ' Goes through the property setter, so construction throws when the file does not exist
        ' and otherwise leaves the fields filled by ReadINIfile.
        INIfile = _mINIfile
    End Sub

    ''' <summary>
    ''' Returns 0 when Server, DataBase, TR and UpdateDir all exist in Setup, and -2 when any is
    ''' missing. A missing key's field becomes empty and the remaining keys are still read.
    ''' </summary>
    Public Function ReadINIfile() As Integer
        Dim Res As Integer = 0

        'DataBase Server
        Dim oKey As INIFile.Key = oINI.FindKey("Setup", "Server")
        If oKey IsNot Nothing Then
            mServer = oKey.Value.Trim
        Else
            mServer = ""
            Res = -2
        End If
        'DataBase name
        oKey = Nothing
        oKey = oINI.FindKey("Setup", "DataBase")
        If oKey IsNot Nothing Then
            mDataBase = oKey.Value.Trim
        Else
            mDataBase = ""
            Res = -2
        End If
        'TR
        oKey = Nothing
        oKey = oINI.FindKey("Setup", "TR")
        If oKey IsNot Nothing Then
            mTR = oKey.Value.Trim
        Else
            mTR = ""
            Res = -2
        End If
        'Update Directory
        oKey = Nothing
        oKey = oINI.FindKey("Setup", "UpdateDir")
        If oKey IsNot Nothing Then
            mUpdateDir = oKey.Value.Trim
        Else
            mUpdateDir = ""
            Res = -2
        End If
        Return Res
    End Function

    Private Function SaveINIfile() As Boolean
        Dim bWrongStructure As Boolean = False
        ' Each key that exists is updated in place. A single missing key marks the structure as
        ' wrong, and the remaining keys are still processed.
        Dim oKey As INIFile.Key = oINI.FindKey("Setup", "Server")
        If oKey IsNot Nothing Then
            oINI.SetValue("Setup", "Server", mServer)
        Else
            bWrongStructure = True
        End If
        oKey = Nothing
        oKey = oINI.FindKey("Setup", "DataBase")
        If oKey IsNot Nothing Then
            oINI.SetValue("Setup", "DataBase", mDataBase)
        Else
            bWrongStructure = True
        End If
        oKey = Nothing
        oKey = oINI.FindKey("Setup", "TR")
        If oKey IsNot Nothing Then
            oINI.SetValue("Setup", "TR", mTR)
        Else
            bWrongStructure = True
        End If
        oKey = Nothing
        oKey = oINI.FindKey("Setup", "UpdateDir")
        If oKey IsNot Nothing Then
            oINI.SetValue("Setup", "UpdateDir", mUpdateDir)
        Else
            bWrongStructure = True
        End If
        If bWrongStructure = True Then
            ' Rebuild path: every section is discarded, not only Setup, and a new Setup section
            ' holding the four current field values is added. Example: a file whose Setup lacks
            ' UpdateDir and which has one other section ends up with only Setup and its four keys
            ' after any setter runs.
            oINI.Sections.Clear()
            'create the Section
            Dim DBsetup As New INIFile.Section("Setup")
            'create the keys
            oKey = New INIFile.Key("Server", mServer)
            DBsetup.Keys.Add(oKey)
            oKey = New INIFile.Key("DataBase", mDataBase)
            DBsetup.Keys.Add(oKey)
            oKey = New INIFile.Key("TR", mTR)
            DBsetup.Keys.Add(oKey)
            oKey = New INIFile.Key("UpdateDir", mUpdateDir)
            DBsetup.Keys.Add(oKey)
            oINI.Sections.Add(DBsetup)
        End If
        oINI.SaveFile(INIfile)
    End Function
    Private Function AddBS(ByVal mSir As String) As String
        ' Trims the text and appends a backslash when one is missing. For example, " C:\data "
        ' becomes "C:\data\", while "C:\data\" comes back trimmed and unchanged.
        If Right(mSir.Trim, 1) <> "\" Then
            mSir = mSir.Trim & "\"
        End If
        Return mSir.Trim
    End Function
End Class

Public Class FileNotFoundException
    Inherits Exception
    Public Sub New()
        MyBase.New("File not found. The field 'INIfile' is set to 'Nothing'.")
    End Sub
End Class
