' Loads, tracks and saves one channel record in SQL Server through three stored procedures,
' holding each column in a GenProperty field. ReadData copies the row into the working values and
' then calls SetMarker. Is_DataChanged looks for local edits. Is_DataServerChanged reads the row
' again into the second value slot to find edits by someone else or a deleted row. cmdSave and
' cmdExit combine these two status codes with message boxes to update, insert, overwrite, reload
' or simply leave, and report the outcome through the SetbForceExit and SetbDataSaved events.
Imports System.Data.SqlClient
Imports DevExpress.Utils.MVVM.Services
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports System.Data
Imports System.Windows.Forms

Imports MyLibUtils.MyMsgBox
Imports MyTSpLibP.CUser

''' <summary>
''' Owns a private connection built from the user's connection string. Each database call opens it
''' and closes it again, so no connection stays open between calls.
''' </summary>
Public Class obChannels

    ''' <summary>
    ''' Holds every GenProperty field in a fixed order so that SetMarker, EmptyRec and both change
    ''' checks can loop over all columns. A new column field must be added here in the constructor
    ''' too, or those loops will skip it.
    ''' </summary>
    Private arGenProp As New ArrayList

    ''' <summary>
    ''' Supplies the connection string for mConn and the command timeout used by SaveData.
    ''' </summary>
    Public oUser As MyTSpLibP.CUser

    '*****************************************************
    ' Connection object
    '*****************************************************
    Private mConn As New SqlConnection

    '*****************************************************
    '*****************************************************
    Private mprcView As String = "prcChannels_ViewOne"
    Private mprcUpdate As String = "prcChannels_UpdateOne"
    Private mprcInsert As String = "prcChannels_Insert"

    ''' <summary>
    ''' Result of the last SaveData run from cmdSave or cmdExit. It is kept so it can be raised
    ''' through SetbDataSaved.
    ''' </summary>
    Private mDataSaved As Boolean

    '*****************************************************
    ' Properties
    '*****************************************************
    Public Event SetbForceExit(ByVal value As Boolean)
    ''' <summary>
    ''' Both events are raised with False at the start of cmdSave. SetbForceExit is raised with True
    ''' at the start of cmdExit. Later branches raise them again, so a listener should keep the last
    ''' value it receives.
    ''' </summary>
    Public Event SetbDataSaved(ByVal value As Boolean)

    '*****************************************************
    ' Defined properties with generic property class 
    '*****************************************************
    Public ch_id As New GenProperty("ch_id", 0, False)
    ''' <summary>
    ''' The third constructor argument is False for the id and the two date fields and True for the
    ''' columns the user edits. The loops that look at ToCheck treat these two groups differently.
    ''' </summary>
    Public ch_name As New GenProperty("ch_name", "", True)
    Public ch_status As New GenProperty("ch_status", 0, True)
    Public ch_m_id As New GenProperty("ch_m_id", 0, True)
    Public ch_link_id As New GenProperty("ch_link_id", "", True)
    ''' <summary>
    ''' The dates start at the time the object is created. ReadData overwrites them with the stored
    ''' values. SetWrokParm never sends them to the database.
    ''' </summary>
    Public ch_cr_date As New GenProperty("ch_cr_date", Now, False)
    Public ch_md_date As New GenProperty("ch_md_date", Now, False)

    ''' <summary>
    ''' Is_DataChanged fills this with the Name of the first changed property it finds, and clears
    ''' it on each call.
    ''' </summary>
    Private cDataChanged As String

    ''' <summary>
    ''' Each read makes a database round trip, because it re-reads the record into the sValue slots.
    ''' It returns 0 when the record is unchanged, 1 when it has been changed on the server and 2
    ''' when it is gone.
    ''' </summary>
    Public ReadOnly Property IsDataServerChanged As Int32
        Get
            Return Is_DataServerChanged()
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 or 1 only. It makes no database call.
    ''' </summary>
    Public ReadOnly Property IsDataChanged As Int32
        Get
            Return Is_DataChanged()
        End Get
    End Property

    '**************************************************************
    ' Constructors
    '**************************************************************
    Public Sub New(ByRef _oUser As MyTSpLibP.CUser)
        ' ByRef does not matter here, because only the reference is stored. The connection string
        ' is copied once, so later changes to oUser.Conn do not reach this object.
        oUser = _oUser
        Me.mConn.ConnectionString = Me.oUser.Conn.ConnectionString
        ' Clear makes the list start empty before the seven fields are added in column order.
        With arGenProp
            .Clear()
            .Add(ch_id)
            .Add(ch_name)
            .Add(ch_status)
            .Add(ch_m_id)
            .Add(ch_link_id)
            .Add(ch_cr_date)
            .Add(ch_md_date)
        End With

    End Sub

    '**************************************************************
    ' Methods
    '**************************************************************
    Public Function ReadData() As Integer
        '********************************************************
        ' Brief     : Get data and set themto arGenProp
        ' In params : -
        ' Gen props : -
        ' Return    : status of reading
        '********************************************************
        Dim stat As Integer

        ' Open comes before the Try, so a failed open throws straight to the caller. The Finally
        ' then never runs, and SetMarker is not called.
        Me.mConn.Open()
        Try

            Dim cmd1 As New SqlCommand(Me.mprcView, Me.mConn)
            cmd1.CommandType = CommandType.StoredProcedure

            ' input
            Dim ipar1 As SqlParameter = cmd1.Parameters.Add("@m_ID", SqlDbType.Int)
            ipar1.Direction = ParameterDirection.Input
            ' ch_id must already hold the key of the record to load before ReadData is called.
            ipar1.Value = Me.ch_id.aValue

            Dim dr1 As SqlDataReader
            dr1 = cmd1.ExecuteReader(CommandBehavior.Default)
            Dim ndx As Integer = 0

            ' Every returned row is counted, but only the first one is copied. If two rows come
            ' back, stat is 2 and the second row's values are ignored.
            While dr1.Read
                If ndx = 0 Then

                    Me.ch_id.aValue = dr1("ch_id")
                    ' The text columns are trimmed so that padded database values compare equal to
                    ' what the user typed.
                    Me.ch_name.aValue = dr1("ch_name").ToString.Trim
                    Me.ch_status.aValue = dr1("ch_status")
                    Me.ch_m_id.aValue = dr1("ch_m_id")
                    Me.ch_link_id.aValue = dr1("ch_link_id").ToString.Trim
                    Me.ch_cr_date.aValue = dr1("ch_cr_date")
                    Me.ch_md_date.aValue = dr1("ch_md_date")

                End If
                ndx = ndx + 1
            End While

            dr1.Close()
            dr1.Dispose()
            cmd1.Dispose()

            ' The row count is the result. 0 means the key was not found, and cmdSave and cmdExit
            ' treat that as a record deleted by someone else.
            stat = ndx
        Finally
            Me.mConn.Close()
        End Try
        ' This runs only after a read that did not throw. It resets the change markers, so values
        ' just loaded are not reported as local edits.
        Me.SetMarker()

        Return stat
    End Function

    ''' <summary>
    ''' This is the same query as ReadData, but the results go into the sValue slots and SetMarker
    ''' is not called. The user's working values and their change markers stay as they are. It
    ''' returns the row count, which Is_DataServerChanged uses to detect a deleted record.
    ''' </summary>
    Private Function ReadDataAgain()
        '********************************************************
        ' Brief     : Get data and set themto arSvValues
        ' In params : -
        ' Gen props : -
        ' Return    : status of reading
        '********************************************************
        Dim stat As Object

        Me.mConn.Open()
        Try
            Dim cmd1 As New SqlCommand(Me.mprcView, Me.mConn)
            cmd1.CommandType = CommandType.StoredProcedure

            ' input
            Dim ipar1 As SqlParameter = cmd1.Parameters.Add("@m_ID", SqlDbType.Int)
            ipar1.Direction = ParameterDirection.Input
            ipar1.Value = Me.ch_id.aValue

            Dim dr1 As SqlDataReader
            dr1 = cmd1.ExecuteReader(CommandBehavior.Default)
            Dim ndx As Integer = 0

            While dr1.Read
                If ndx = 0 Then

                    ' Writing into sValue lets each GenProperty set its sChanged flag, which
                    ' Is_DataServerChanged then reads.
                    Me.ch_id.sValue = dr1("ch_id")
                    Me.ch_name.sValue = dr1("ch_name").ToString.Trim
                    Me.ch_status.sValue = dr1("ch_status")
                    Me.ch_m_id.sValue = dr1("ch_m_id")
                    Me.ch_link_id.sValue = dr1("ch_link_id").ToString.Trim
                    Me.ch_cr_date.sValue = dr1("ch_cr_date")
                    Me.ch_md_date.sValue = dr1("ch_md_date")

                End If
                ndx = ndx + 1
            End While

            dr1.Close()
            dr1.Dispose()
            cmd1.Dispose()

            stat = ndx
        Finally
            Me.mConn.Close()
        End Try

        Return stat

    End Function

    ''' <summary>
    ''' Runs the update procedure for the current ch_id, or the insert procedure when m_AddNew is
    ''' True. It returns True only when the procedure reports at least one affected record. SQL
    ''' errors are shown to the user here instead of being thrown.
    ''' </summary>
    Public Function SaveData(Optional ByVal m_AddNew As Boolean = False) As Boolean
        '********************************************************
        ' Brief     : Update data if m_AddNew = false
        '           : or insert new data record if m_AddNew = true
        ' In params : -
        ' Return    : success of saving
        '********************************************************
        Dim mReturn As Boolean
        Dim myStatus As Integer


        ' When validation fails, the method returns False before the connection is opened.
        If ValidateData() = False Then Return False

        Dim cmd1 As New SqlCommand

        ' The open is outside any Try, so a connection failure throws to the caller with no
        ' message box.
        Me.mConn.Open()

        If m_AddNew = False Then
            cmd1.CommandText = Me.mprcUpdate
            ' input
            Dim ipar1 As SqlParameter = cmd1.Parameters.Add("@m_ID", SqlDbType.Int)
            ipar1.Direction = ParameterDirection.Input
            ' The update targets the record whose key is in ch_id, so that key must belong to a
            ' loaded record.
            ipar1.Value = Me.ch_id.aValue
            ' input / output
            Me.SetWrokParm(cmd1)
            ' out parameter
            Dim opar1 As SqlParameter = cmd1.Parameters.Add("@o_recordsAffected", SqlDbType.Int)
            ' The procedure fills this output parameter. Its value decides the return value of
            ' SaveData.
            opar1.Direction = ParameterDirection.Output
            opar1.Value = 0

            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.Connection = Me.mConn
            ' The command timeout comes from the user object, not from the connection string.
            cmd1.CommandTimeout = Me.oUser.ConnectionTimeout

            Try
                cmd1.ExecuteNonQuery()
                ' If ExecuteNonQuery throws, this line is skipped and myStatus stays 0, so the
                ' method returns False.
                myStatus = CInt(cmd1.Parameters("@o_recordsAffected").Value)

            Catch x As SqlException
                ' Error number 2601 gets the already-in-database message. Every other SQL error
                ' and every other exception goes to MyErrorBox.
                If x.Number = 2601 Then
                    MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                Else
                    MyErrorBox(x, 0)
                End If

            Catch ex As Exception
                MyErrorBox(ex, 0)
            End Try

        Else
            cmd1.CommandText = Me.mprcInsert
            ' input
            Dim ipar1 As SqlParameter = cmd1.Parameters.Add("@m_ID", SqlDbType.Int)
            ipar1.Direction = ParameterDirection.Input
            ' An insert has no key yet, so 0 is passed and the new key comes back through @New_ID.
            ipar1.Value = 0
            ' input / output
            Me.SetWrokParm(cmd1)
            ' out parameters
            Dim opar1 As SqlParameter = cmd1.Parameters.Add("@o_recordsAffected", SqlDbType.Int)
            opar1.Direction = ParameterDirection.Output
            opar1.Value = 0
            Dim opar2 As SqlParameter = cmd1.Parameters.Add("@New_ID", SqlDbType.Int)
            opar2.Direction = ParameterDirection.Output
            opar2.Value = 0

            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.Connection = Me.mConn
            cmd1.CommandTimeout = Me.oUser.ConnectionTimeout

            Try
                cmd1.ExecuteNonQuery()
                myStatus = CInt(cmd1.Parameters("@o_recordsAffected").Value)

                ' The new key goes into ch_id, so later ReadData or update calls target the
                ' inserted record. After a failed insert, ch_id keeps its old value.
                Me.ch_id.aValue = cmd1.Parameters("@New_ID").Value

            Catch x As SqlException
                If x.Number = 2601 Then
                    MyMsgBox("Allready in Database!", MsgBoxStyle.Critical)
                Else
                    MyErrorBox(x, 0)
                End If

            Catch ex As Exception
                MyErrorBox(ex, 0)
            End Try

        End If

        ' This cleanup also runs after an exception, because both Catch blocks swallow the error.
        cmd1.Dispose()

        Me.mConn.Close()

        ' For example, @o_recordsAffected = 1 gives True, while 0 or a caught error gives False.
        If myStatus > 0 Then
            mReturn = True
        Else
            mReturn = False
        End If

        Return mReturn

    End Function

    ''' <summary>
    ''' Adds the four editable column parameters from the working aValue slots. The id and dates are
    ''' not sent. It is shared by the update and insert branches of SaveData.
    ''' </summary>
    Private Sub SetWrokParm(ByRef cmd1 As SqlClient.SqlCommand)
        '********************************************************
        ' Brief     : set gen properties for button delete and save
        ' In params : reference to command object
        ' Return    : -
        '********************************************************
        ' input / output

        Dim p1 As SqlParameter = cmd1.Parameters.Add("@m_ch_name", SqlDbType.VarChar)
        p1.Direction = ParameterDirection.Input
        p1.Value = Me.ch_name.aValue

        p1 = cmd1.Parameters.Add("@m_ch_status", SqlDbType.Int)
        p1.Direction = ParameterDirection.Input
        p1.Value = Me.ch_status.aValue

        p1 = cmd1.Parameters.Add("@m_ch_m_id", SqlDbType.Int)
        p1.Direction = ParameterDirection.Input
        ' A missing ch_m_id is sent as DBNull, so the procedure gets SQL NULL instead of a failed
        ' conversion.
        If Not Me.ch_m_id.aValue Is Nothing Then
            p1.Value = Me.ch_m_id.aValue
        Else
            p1.Value = System.DBNull.Value

        End If

        p1 = cmd1.Parameters.Add("@m_ch_link_id", SqlDbType.VarChar)
        p1.Direction = ParameterDirection.Input
        p1.Value = Me.ch_link_id.aValue


    End Sub

    ''' <summary>
    ''' Calls SetMarker on every field in arGenProp. The current values become the baseline for the
    ''' next local and server change checks.
    ''' </summary>
    Public Sub SetMarker()
        '********************************************************
        ' Brief     : Reset values for aChanges and aStatus
        ' In params : -
        ' Gen props : -
        ' Return    : -
        '********************************************************

        For Each obj As GenProperty In arGenProp
            obj.SetMarker()
        Next

    End Sub

    ''' <summary>
    ''' Resets each field to its default and then sets the markers, so a blank record starts with no
    ''' pending changes, for example before an insert.
    ''' </summary>
    Public Sub EmptyRec()
        '********************************************************
        ' Brief     : Empty fields of record and set buffers Changes
        ' In params : -
        ' Gen props : -
        ' Return    : -
        '********************************************************
        For Each GenProp As GenProperty In arGenProp
            GenProp.SetDefaVal()
        Next

        Me.SetMarker()
    End Sub

    ''' <summary>
    ''' Handles a save that does not close the form. It returns True when the caller may go on,
    ''' including after a failed save the user chose to leave. It returns False when the user stays
    ''' after a failed save, or after data was reloaded from the server.
    ''' </summary>
    Public Function cmdSave(Optional ByVal m_AddNew As Boolean = False) As Boolean
        '********************************************************
        Dim mResult As Boolean

        ' save with add new
        If m_AddNew = False Then
            Dim dataSrvStatus As Integer
            'check if data have been changed by somebody else
            Dim dataChanged As Integer = Me.IsDataChanged
            ' The local check runs before the server check. This makes sure the local markers are
            ' read before ReadDataAgain touches the sValue slots.
            dataSrvStatus = Me.IsDataServerChanged

            mResult = True
            ' Both flags are reset first. The branches below only raise them again when something
            ' happens, such as a save attempt or a deleted record.
            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)

            ' With no local edits, nothing is written unless the server copy changed and the user
            ' chooses to overwrite it.
            If dataChanged = 0 Then
                'data have not been changed here
                Select Case dataSrvStatus
                    Case 0
                        ' data have not been changed on server
                        ' nothing to do
                    Case 1
                        ' data have been changed on server
                        Dim i As MsgBoxResult
                        ' The third button, Cancel, is the default, so pressing Enter reloads the
                        ' server data instead of overwriting it.
                        i = MyMsgBox("Data has been changed on server by somebody else !?" & vbNewLine &
                                    "Overwrite?" & vbNewLine &
                                    vbNewLine & "(Cancel = refresh data from server)",
                                    MsgBoxStyle.Critical Or
                                    MsgBoxStyle.Question Or
                                    MsgBoxStyle.YesNoCancel Or
                                    MsgBoxStyle.DefaultButton3)

                        Select Case i
                            Case MsgBoxResult.Yes
                                ' Yes writes the local values over the server version.
                                mDataSaved = Me.SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If Not mDataSaved Then
                                    'save error
                                    If MyMsgBox("Data not saved!" & vbNewLine &
                                                vbNewLine & "Continue exiting?",
                                                MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = vbYes Then
                                        ' After a failed save, Yes lets the caller force the exit.
                                        ' No keeps the user here with a False result.
                                        RaiseEvent SetbForceExit(True)
                                    Else
                                        mResult = False
                                    End If
                                End If

                            Case MsgBoxResult.No
                                ' nothing to do
                            Case MsgBoxResult.Cancel
                                ' read data again
                                If Me.ReadData() = 0 Then
                                    ' ReadData found no row, so the record has been deleted in the
                                    ' meantime.
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    ' The reload succeeded and replaced the working values. False
                                    ' tells the caller to stay so the user can see the new data.
                                    mResult = False
                                End If
                        End Select

                    ' Status 2 means ReadDataAgain found no row. Nothing is saved and the exit is
                    ' forced.
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        RaiseEvent SetbForceExit(True)
                End Select
            Else
                'data have been changed here
                Select Case dataSrvStatus
                    ' Local edits with an unchanged server copy are saved without a prompt.
                    Case 0
                        ' data have not been changed on server
                        mDataSaved = Me.SaveData(m_AddNew)
                        RaiseEvent SetbDataSaved(mDataSaved)
                        If Not mDataSaved Then
                            'save error
                            If MyMsgBox("Data not saved!" & vbNewLine &
                                        vbNewLine & "Continue exiting?",
                                        MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = vbYes Then
                                RaiseEvent SetbForceExit(True)
                            Else
                                mResult = False
                            End If
                        End If
                    ' Local edits collide with edits on the server. The user picks overwrite, keep
                    ' as is, or reload, and the default is reload.
                    Case 1
                        ' data have been changed on server
                        Dim i As MsgBoxResult
                        i = MyMsgBox("Data has been changed on server by somebody else !?" & vbNewLine &
                                    "Overwrite?" & vbNewLine &
                                    vbNewLine & "(Cancel = refresh data from server)",
                                    MsgBoxStyle.Critical Or
                                    MsgBoxStyle.Question Or
                                    MsgBoxStyle.YesNoCancel Or
                                    MsgBoxStyle.DefaultButton3)

                        Select Case i
                            Case MsgBoxResult.Yes
                                mDataSaved = Me.SaveData(m_AddNew)
                                RaiseEvent SetbDataSaved(mDataSaved)
                                If Not mDataSaved Then
                                    'save error
                                    If MyMsgBox("Data not saved!" & vbNewLine &
                                                vbNewLine & "Continue exiting?",
                                                MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = vbYes Then
                                        RaiseEvent SetbForceExit(True)
                                    Else
                                        mResult = False
                                    End If
                                End If

                            Case MsgBoxResult.No
                                ' nothing to do
                            Case MsgBoxResult.Cancel
                                ' read data again
                                If Me.ReadData() = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    RaiseEvent SetbForceExit(True)
                                Else
                                    mResult = False
                                End If
                        End Select
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        RaiseEvent SetbForceExit(True)
                End Select
            End If


        Else
            ' save with addnew
            Dim dataChanged As Integer = Me.IsDataChanged

            mResult = True
            RaiseEvent SetbForceExit(False)
            RaiseEvent SetbDataSaved(False)

            ' A new record has no server copy to compare against, so only local edits decide
            ' whether the insert runs.
            If dataChanged = 1 Then
                ' data changed in this computer
                mDataSaved = Me.SaveData(m_AddNew)
                RaiseEvent SetbDataSaved(mDataSaved)
                If Not mDataSaved Then
                    'save error
                    If MyMsgBox("Data not saved!" & vbNewLine &
                                vbNewLine & "Continue exiting?",
                                MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = vbYes Then
                        RaiseEvent SetbForceExit(True)
                    Else
                        mResult = False
                    End If
                End If
            End If
        End If

        ' mResult becomes False only on the branches that keep the user here, as described above.
        Return mResult

    End Function

    ''' <summary>
    ''' Handles leaving the form. It raises SetbForceExit(True) up front, and only the branches that
    ''' keep the user here raise False and return False. A True result means the exit may go ahead.
    ''' </summary>
    Public Function cmdExit(Optional ByVal m_AddNew As Boolean = False) As Boolean
        '********************************************************
        Dim mResult As Boolean


        ' Exit with save
        If m_AddNew = False Then
            Dim dataSrvStatus As Integer
            ' data changed in this computer
            Dim dataChanged As Integer = Me.IsDataChanged
            dataSrvStatus = Me.IsDataServerChanged

            mResult = True
            ' Exit is assumed from the start. Each branch that cancels it must raise
            ' SetbForceExit(False) itself.
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)
            'if the data have not been changed here
            If dataChanged = 0 Then
                Select Case dataSrvStatus
                    ' There is nothing local or remote to handle, so it returns at once with True.
                    Case 0
                        ' data have not been changed on server
                        ' nothing to do
                        Return mResult
                    Case 1
                        ' data have been changed on server
                        Dim i As MsgBoxResult
                        ' With no local edits, the user is only offered a reload, not an
                        ' overwrite.
                        i = MyMsgBox("Data has been changed on server by somebody else !?" & vbNewLine &
                                "Read data from server again?",
                                MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                        Select Case i
                            Case MsgBoxResult.Yes
                                ' read the data from the server again
                                Dim RetVal As Integer = Me.ReadData
                                ' 0 rows means the record is gone, so the exit goes ahead.
                                ' Otherwise the reloaded data is shown and the exit is cancelled.
                                If RetVal = 0 Then
                                    MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                    Return mResult
                                Else
                                    RaiseEvent SetbForceExit(False)
                                    mResult = False
                                End If

                            Case MsgBoxResult.No
                                ' nothing to do
                                Return mResult
                        End Select
                    Case 2
                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                        Return mResult
                End Select
            Else
                ' Local edits exist, so the user is asked first. A No answer falls through to the
                ' server check in the Else branch below.
                If MyMsgBox("Data has been changed!" & vbNewLine &
                                "Save?",
                                MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = vbYes Then
                    Select Case dataSrvStatus
                        Case 0
                            ' data have not been changed on server
                            mDataSaved = Me.SaveData(m_AddNew)
                            RaiseEvent SetbDataSaved(mDataSaved)
                            If Not mDataSaved Then
                                'save error
                                If MyMsgBox("Data not saved!" & vbNewLine &
                                            vbNewLine & "Continue exiting?",
                                            MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = vbNo Then
                                    ' Here the No answer, rather than Yes, cancels the exit. For
                                    ' example, a local edit, an unchanged server, a failed save
                                    ' and then No raise ForceExit False and return False.
                                    RaiseEvent SetbForceExit(False)
                                    mResult = False
                                    Return mResult
                                End If
                            End If
                        Case 1
                            ' data have been changed on server
                            Dim i As MsgBoxResult
                            i = MyMsgBox("Data has been changed on server by somebody else !?" & vbNewLine &
                                    "Overwrite?" & vbNewLine &
                                    vbNewLine & "(Cancel = refresh data from server)",
                                    MsgBoxStyle.Critical Or
                                    MsgBoxStyle.Question Or
                                    MsgBoxStyle.YesNoCancel Or
                                    MsgBoxStyle.DefaultButton3)

                            Select Case i
                                Case MsgBoxResult.Yes
                                    mDataSaved = Me.SaveData(m_AddNew)
                                    RaiseEvent SetbDataSaved(mDataSaved)
                                    If Not mDataSaved Then
                                        'save error
                                        If MyMsgBox("Data not saved!" & vbNewLine &
                                                    vbNewLine & "Continue exiting?",
                                                    MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = vbNo Then
                                            RaiseEvent SetbForceExit(False)
                                            mResult = False
                                            Return mResult
                                        End If
                                    End If
                                ' No leaves the local edits unsaved and exits.
                                Case MsgBoxResult.No
                                    ' nothing to do
                                    Return mResult
                                ' Cancel reloads from the server. If the record still exists, the
                                ' exit is stopped so the user sees the refreshed values.
                                Case MsgBoxResult.Cancel
                                    ' read data again
                                    Dim RetVal As Integer = Me.ReadData
                                    If RetVal = 0 Then
                                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                        Return mResult
                                    Else
                                        RaiseEvent SetbForceExit(False)
                                        mResult = False
                                        Return mResult
                                    End If
                            End Select
                        Case 2
                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                            Return mResult
                    End Select

                Else
                    ' The user declined to save local edits, but a changed server copy still gets
                    ' a reload offer before leaving.
                    Select Case dataSrvStatus
                        Case 0
                            ' data have not been changed on server
                            ' nothing to do
                            Return mResult
                        Case 1
                            ' data have been changed on server
                            Dim i As MsgBoxResult
                            i = MyMsgBox("Data has been changed on server by somebody else !?" & vbNewLine &
                                    "Read data from server again?",
                                    MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                            Select Case i
                                Case MsgBoxResult.Yes
                                    ' read the data from the server again
                                    Dim RetVal As Integer = Me.ReadData
                                    If RetVal = 0 Then
                                        MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                                        Return mResult
                                    Else
                                        RaiseEvent SetbForceExit(False)
                                        mResult = False
                                    End If

                                Case MsgBoxResult.No
                                    ' nothing to do
                                    Return mResult
                            End Select
                        Case 2
                            MyMsgBox("Record deleted from database by somebody else!", MsgBoxStyle.Critical)
                            Return mResult
                    End Select
                End If
            End If
        Else

            ' add new data or change is only record
            Dim dataChanged As Integer = Me.IsDataChanged
            Dim dataSrvStatus As Integer = 0

            mResult = True
            ' A new record skips the server check. The only decision is whether to insert local
            ' edits before exiting.
            RaiseEvent SetbForceExit(True)
            RaiseEvent SetbDataSaved(False)

            ' if the data have been changed here
            If dataChanged = 1 Then
                If MyMsgBox("Data has been changed!" & vbNewLine &
                        "Save?",
                        MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = vbYes Then
                    mDataSaved = Me.SaveData(m_AddNew)
                    RaiseEvent SetbDataSaved(mDataSaved)
                    If Not mDataSaved Then
                        'save error
                        If MyMsgBox("Data not saved!" & vbNewLine &
                                        vbNewLine & "Continue exiting?",
                                        MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = vbNo Then
                            RaiseEvent SetbForceExit(False)
                            mResult = False
                            Return mResult
                        End If
                    End If
                End If
            End If
        End If

        ' This is reached when no branch above returned early. The result is True unless a reload
        ' kept the user here.
        Return mResult

    End Function

    ''' <summary>
    ''' Loops over the fields whose ToCheck is set and returns 1 at the first one whose aChanged
    ''' flag is set. Otherwise it returns 0. The id and date fields are skipped when their ToCheck
    ''' is False.
    ''' </summary>
    Private Function Is_DataChanged() As Int32
        '********************************************************
        ' Brief     : Check if any data changed in arGenProp
        ' In params : -
        ' Gen props : -
        ' Return    : status of data changed
        '********************************************************
        Dim i As Int32 = 0
        cDataChanged = ""

        For Each obj As GenProperty In arGenProp
            If obj.ToCheck AndAlso obj.aChanged Then
                i = 1
                ' Exit For stops the loop, so at most one name is stored even when several fields
                ' changed.
                cDataChanged = cDataChanged & obj.Name
                Exit For
            End If
        Next

        Return i

    End Function

    ''' <summary>
    ''' Reads the row again into sValue and classifies the result. It returns 2 when no row comes
    ''' back, 1 when any checked field's sChanged flag is set and 0 otherwise.
    ''' </summary>
    Private Function Is_DataServerChanged() As Integer
        '********************************************************
        ' Brief     : Check if any data changed on server
        ' In params : -
        ' Gen props : -
        ' Return    : status of server data changed
        '********************************************************
        Dim i As Integer = 0
        Dim num As Integer

        ' Read data from server again
        num = ReadDataAgain()

        ' The deleted-record test comes first, because with zero rows the sValue slots were not
        ' refreshed and their flags would mean nothing.
        If num > 0 Then
            For Each obj As GenProperty In arGenProp
                If obj.ToCheck AndAlso obj.sChanged Then
                    i = 1
                    Exit For
                End If
            Next
        Else
            i = 2
        End If

        Return i

    End Function

    ''' <summary>
    ''' SaveData calls this before opening the connection. A False result stops the save and makes
    ''' SaveData return False.
    ''' </summary>
    Private Function ValidateData() As Boolean
        '********************************************************
        ' Brief     : validate data before saving
        ' In params : -
        ' Return    : success of validation
        '********************************************************
        Dim mResult As Boolean = True

        ' No rule is checked, so every record passes.
        Return mResult

    End Function


End Class
