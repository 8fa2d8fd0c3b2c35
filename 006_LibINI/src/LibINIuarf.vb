''' <summary>
''' Keeps the eight values of the User Access Request Form INI section in fields and writes each
''' change straight back to disk. These are the requestor position and department, plus a position
''' and Nume pair each for LS, SO and SA. The path constructor creates the INIFile.INIFile parser,
''' then assigns the private INIfile property, whose setter loads the file and calls ReadINIfile
''' when the file exists. A missing file is not an error: the path is kept, and the first property
''' assignment makes SaveINIfile create the file and write the full section. Reading and saving
''' share oINI and mINIfile.
''' </summary>
Public Class LibINIuarf
    Private oINI As INIFile.INIFile
    Private mINIfile As String
    Private mRequestorPosition As String = ""
    Private mRequestorDepartment As String = ""
    ''' <summary>
    ''' The only field with no initializer, so it holds Nothing rather than an empty string until it
    ''' is read or assigned.
    ''' </summary>
    Private mLS_Position As String
    Private mLS_Nume As String = ""
    Private mSO_Position As String = ""
    Private mSO_Nume As String = ""
    Private mSA_Position As String = ""
    Private mSA_Nume As String = ""

    Private Property INIfile() As String
        Get
            Return mINIfile
        End Get
        Set(ByVal value As String)
            ' The path is stored before the existence check, so it is kept even when no file
            ' exists yet, and SaveINIfile can create it later.
            mINIfile = value
            Dim iniFl As New IO.FileInfo(value)
            If iniFl.Exists = True Then
                Try
                    ' oINI must exist before this runs, which is why both constructors create it
                    ' first. Load and read errors are rethrown unchanged.
                    oINI.LoadFile(mINIfile)
                    ReadINIfile()
                Catch ex As Exception
                    Throw
                End Try
            End If
        End Set
    End Property

    Public ReadOnly Property INIfileName() As String
        Get
            ' Needs a stored path. Returns an empty string until the file exists on disk, for
            ' example before the first save has created it.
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
                ' Returns the folder part of the path and checks that the file exists on every
                ' call.
                Return iniFl.DirectoryName
            Else
                Return ""
            End If
        End Get
    End Property

    Public Property RequestorPosition() As String
        Get
            Return mRequestorPosition
        End Get
        Set(ByVal value As String)
            mRequestorPosition = value
            ' Each setter rewrites the whole file, so changing all eight values writes it eight
            ' times. When SaveINIfile rebuilds the section, the other seven fields are written
            ' with whatever they hold at that moment, including defaults.
            SaveINIfile()
        End Set
    End Property

    Public Property RequestorDepartment() As String
        Get
            Return mRequestorDepartment
        End Get
        Set(ByVal value As String)
            mRequestorDepartment = value
            SaveINIfile()
        End Set
    End Property

    Public Property LS_Position() As String
        Get
            Return mLS_Position
        End Get
        Set(ByVal value As String)
            mLS_Position = value
            SaveINIfile()
        End Set
    End Property
    Public Property LS_Nume() As String
        Get
            Return mLS_Nume
        End Get
        Set(ByVal value As String)
            mLS_Nume = value
            SaveINIfile()
        End Set
    End Property

    Public Property SO_Position() As String
        Get
            Return mSO_Position
        End Get
        Set(ByVal value As String)
            mSO_Position = value
            SaveINIfile()
        End Set
    End Property

    Public Property SO_Nume() As String
        Get
            Return mSO_Nume
        End Get
        Set(ByVal value As String)
            mSO_Nume = value
            SaveINIfile()
        End Set
    End Property
    Public Property SA_Position() As String
        Get
            Return mSA_Position
        End Get
        Set(ByVal value As String)
            mSA_Position = value
            SaveINIfile()
        End Set
    End Property
    Public Property SA_Nume() As String
        Get
            Return mSA_Nume
        End Get
        Set(ByVal value As String)
            mSA_Nume = value
            SaveINIfile()
        End Set
    End Property


    Public Sub New()
        oINI = New INIFile.INIFile
    End Sub

    Public Sub New(ByVal _mINIfile As String)
        oINI = New INIFile.INIFile
        ' Goes through the setter: an existing file is loaded and read, while a missing one only
        ' has its path recorded.
        INIfile = _mINIfile
    End Sub

    ''' <summary>
    ''' Reads the User Access Request Form section. It returns 0 when all eight keys exist and -2
    ''' when any is missing. A missing key sets its field to an empty string and the remaining
    ''' keys are still read.
    ''' </summary>
    Public Function ReadINIfile() As Integer
        Dim Res As Integer = 0

        'Requestor Position name
        Dim oKey As INIFile.Key = oINI.FindKey("User Access Request Form", "RequestorPosition")
        If oKey IsNot Nothing Then
            ' Values are trimmed of surrounding spaces before they are stored.
            mRequestorPosition = oKey.Value.Trim
        Else
            mRequestorPosition = ""
            Res = -2
        End If

        oKey = Nothing
        oKey = oINI.FindKey("User Access Request Form", "RequestorDepartment")
        If oKey IsNot Nothing Then
            mRequestorDepartment = oKey.Value.Trim
        Else
            mRequestorDepartment = ""
            Res = -2
        End If
        'LS Position name
        oKey = Nothing
        oKey = oINI.FindKey("User Access Request Form", "LS_Position")
        If oKey IsNot Nothing Then
            mLS_Position = oKey.Value.Trim
        Else
            mLS_Position = ""
            Res = -2
        End If
        'LS Nume name
        oKey = Nothing
        oKey = oINI.FindKey("User Access Request Form", "LS_Nume")
        If oKey IsNot Nothing Then
            mLS_Nume = oKey.Value.Trim
        Else
            mLS_Nume = ""
            Res = -2
        End If

        'SO Position name
        oKey = Nothing
        oKey = oINI.FindKey("User Access Request Form", "SO_Position")
        If oKey IsNot Nothing Then
            mSO_Position = oKey.Value.Trim
        Else
            mSO_Position = ""
            Res = -2
        End If
        'SO Nume name
        oKey = Nothing
        oKey = oINI.FindKey("User Access Request Form", "SO_Nume")
        If oKey IsNot Nothing Then
            mSO_Nume = oKey.Value.Trim
        Else
            mSO_Nume = ""
            Res = -2
        End If

        'SA Position name
        oKey = Nothing
        oKey = oINI.FindKey("User Access Request Form", "SA_Position")
        If oKey IsNot Nothing Then
            mSA_Position = oKey.Value.Trim
        Else
            mSA_Position = ""
            Res = -2
        End If
        'SA Nume name
        oKey = Nothing
        oKey = oINI.FindKey("User Access Request Form", "SA_Nume")
        If oKey IsNot Nothing Then
            mSA_Nume = oKey.Value.Trim
        Else
            mSA_Nume = ""
            Res = -2
        End If

        ' Any single failed lookup is enough for -2. Example: a section missing only SA_Nume still
        ' fills the other seven fields, and the call returns -2.
        Return Res
    End Function

    ''' <summary>
    ''' Makes sure the file exists, then either updates existing keys or rebuilds the section, and
    ''' always rewrites the file.
    ''' </summary>
    Private Function SaveINIfile() As Boolean
        ' An absent file is first created empty. Dispose closes the handle that File.Create
        ' opened, so SaveFile can open the same path again.
        Dim iniFl As New IO.FileInfo(INIfile)
        If iniFl.Exists = False Then
            IO.File.Create(INIfile).Dispose()
        End If

        Dim bWrongStructure As Boolean = False
        Dim oKey As INIFile.Key
        Dim oSection As INIFile.Section = Nothing
        ' If FindSection fails, the error is ignored and oSection stays Nothing, which leads to
        ' the full rebuild in the Else branch.
        Try
            oSection = oINI.FindSection("User Access Request Form")
        Catch ex As Exception
        End Try


        If oSection IsNot Nothing Then

            'Requestor Position name
            oKey = oINI.FindKey("User Access Request Form", "RequestorPosition")
            ' Each existing key is updated in place through SetValue. A missing key only sets the
            ' flag, and the remaining keys are still processed.
            If oKey IsNot Nothing Then
                oINI.SetValue("User Access Request Form", "RequestorPosition", mRequestorPosition)
            Else
                bWrongStructure = True
            End If
            'Requestor Department name
            oKey = Nothing
            oKey = oINI.FindKey("User Access Request Form", "RequestorDepartment")
            If oKey IsNot Nothing Then
                oINI.SetValue("User Access Request Form", "RequestorDepartment", mRequestorDepartment)
            Else
                bWrongStructure = True
            End If
            'LS Position
            oKey = Nothing
            oKey = oINI.FindKey("User Access Request Form", "LS_Position")
            If oKey IsNot Nothing Then
                oINI.SetValue("User Access Request Form", "LS_Position", mLS_Position)
            Else
                bWrongStructure = True
            End If
            'LS Nume
            oKey = Nothing
            oKey = oINI.FindKey("User Access Request Form", "LS_Nume")
            If oKey IsNot Nothing Then
                oINI.SetValue("User Access Request Form", "LS_Nume", mLS_Nume)
            Else
                bWrongStructure = True
            End If

            'SO Position name
            oKey = Nothing
            oKey = oINI.FindKey("User Access Request Form", "SO_Position")
            If oKey IsNot Nothing Then
                oINI.SetValue("User Access Request Form", "SO_Position", mSO_Position)
            Else
                bWrongStructure = True
            End If
            'SO Nume name
            oKey = Nothing
            oKey = oINI.FindKey("User Access Request Form", "SO_Nume")
            If oKey IsNot Nothing Then
                oINI.SetValue("User Access Request Form", "SO_Nume", mSO_Nume)
            Else
                bWrongStructure = True
            End If

            'SA Position name
            oKey = Nothing
            oKey = oINI.FindKey("User Access Request Form", "SA_Position")
            If oKey IsNot Nothing Then
                oINI.SetValue("User Access Request Form", "SA_Position", mSA_Position)
            Else
                bWrongStructure = True
            End If
            'SA Nume name
            oKey = Nothing
            oKey = oINI.FindKey("User Access Request Form", "SA_Nume")
            If oKey IsNot Nothing Then
                oINI.SetValue("User Access Request Form", "SA_Nume", mSA_Nume)
            Else
                bWrongStructure = True
            End If
            If bWrongStructure = True Then
                ' Rebuild path: every section in the parsed file is dropped, not only this one,
                ' and a new section with all eight current field values takes their place.
                ' Example: a file whose section lacks SO_Nume and which has a second section ends
                ' up with only this section and its eight keys.
                oINI.Sections.Clear()
                'create the Section
                Dim DBsetup As New INIFile.Section("User Access Request Form")
                'create the keys
                oKey = New INIFile.Key("RequestorPosition", mRequestorPosition)
                DBsetup.Keys.Add(oKey)
                oKey = New INIFile.Key("RequestorDepartment", mRequestorDepartment)
                DBsetup.Keys.Add(oKey)
                oKey = New INIFile.Key("LS_Position", mLS_Position)
                DBsetup.Keys.Add(oKey)
                oKey = New INIFile.Key("LS_Nume", mLS_Nume)
                DBsetup.Keys.Add(oKey)
                oKey = New INIFile.Key("SO_Position", mSO_Position)
                DBsetup.Keys.Add(oKey)
                oKey = New INIFile.Key("SO_Nume", mSO_Nume)
                DBsetup.Keys.Add(oKey)
                oKey = New INIFile.Key("SA_Position", mSA_Position)
                DBsetup.Keys.Add(oKey)
                oKey = New INIFile.Key("SA_Nume", mSA_Nume)
                DBsetup.Keys.Add(oKey)
                oINI.Sections.Add(DBsetup)
            End If
        Else
            ' The section is missing, which also covers a newly created empty file. The same full
            ' rebuild runs, so the file always ends up with all eight keys in this order.
            oINI.Sections.Clear()
            'create the Section
            Dim DBsetup As New INIFile.Section("User Access Request Form")
            'create the keys
            oKey = New INIFile.Key("RequestorPosition", mRequestorPosition)
            DBsetup.Keys.Add(oKey)
            oKey = New INIFile.Key("RequestorDepartment", mRequestorDepartment)
            DBsetup.Keys.Add(oKey)
            oKey = New INIFile.Key("LS_Position", mLS_Position)
            DBsetup.Keys.Add(oKey)
            oKey = New INIFile.Key("LS_Nume", mLS_Nume)
            DBsetup.Keys.Add(oKey)
            oKey = New INIFile.Key("SO_Position", mSO_Position)
            DBsetup.Keys.Add(oKey)
            oKey = New INIFile.Key("SO_Nume", mSO_Nume)
            DBsetup.Keys.Add(oKey)
            oKey = New INIFile.Key("SA_Position", mSA_Position)
            DBsetup.Keys.Add(oKey)
            oKey = New INIFile.Key("SA_Nume", mSA_Nume)
            DBsetup.Keys.Add(oKey)
            oINI.Sections.Add(DBsetup)
        End If

        ' Saves to the stored path in every case, even when only existing keys were updated.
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
