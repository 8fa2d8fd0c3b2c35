Imports System.Data.SqlClient
Imports System.IO
Imports MyTSpLibP

Namespace MyTSpLibObj.Utils
''' <summary>
''' Helpers of the program's screens: per-user layout settings (stored through
''' prcLayoutSettings_Read/Write/Delete, one value per area and setting), pivot layouts, random picks.
''' </summary>
Public Module ModuleUtils

    Public Enum enmDockTopLeft
        Top = 0
        Left = 1
    End Enum

    Private ReadOnly mRandom As New Random()

    ''' <summary>
    ''' The stored value of one setting; False (value unchanged) when there is none.
    ''' </summary>
    Public Function LayoutRead(ByVal oUser As CUser, ByVal mAria As String, ByVal mSetare As String, ByVal mUserID As String, ByRef mValoare As String) As Boolean
        Dim ds As DataSet = RunLayoutProc(oUser, "prcLayoutSettings_Read", mAria, mSetare, mUserID, Nothing)
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return False
        mValoare = ds.Tables(0).Rows(0)("valoare").ToString
        Return True
    End Function

    ''' <summary>
    ''' Every setting of the area for the user: one row per setting, columns setare and valoare.
    ''' Nothing when the database cannot be read.
    ''' </summary>
    Public Function LayoutRead(ByVal oUser As CUser, ByVal mAria As String, ByVal mUserID As String) As DataSet
        Dim ds As New DataSet
        Try
            Using cn As New SqlConnection(oUser.mConnectString), cmd As New SqlCommand("SELECT setare, valoare FROM dbo.sys_LayoutSettings WHERE aria = @aria AND [user] = @user", cn), da As New SqlDataAdapter(cmd)
                cmd.CommandTimeout = oUser.ConnectionTimeout
                cmd.Parameters.Add("@aria", SqlDbType.VarChar).Value = mAria
                cmd.Parameters.Add("@user", SqlDbType.VarChar).Value = mUserID
                da.Fill(ds)
            End Using
            Return ds
        Catch ex As SqlException
            Return Nothing
        End Try
    End Function

    Public Function LayoutWrite(ByVal oUser As CUser, ByVal mAria As String, ByVal mSetare As String, ByVal mUserID As String, ByVal mValoare As String) As Boolean
        Return RunLayoutProc(oUser, "prcLayoutSettings_Write", mAria, mSetare, mUserID, If(mValoare, "")) IsNot Nothing
    End Function

    Public Function LayoutDelete(ByVal oUser As CUser, ByVal mAria As String, ByVal mSetare As String, ByVal mUserID As String) As Boolean
        Return RunLayoutProc(oUser, "prcLayoutSettings_Delete", mAria, mSetare, mUserID, Nothing) IsNot Nothing
    End Function

    ''' <summary>
    ''' Stores the pivot grid's layout (its XML) as the setting mSetare of the area.
    ''' </summary>
    Public Function PivotGridControl_SaveLayout(ByVal oUser As CUser, ByVal oPivot As Object, ByVal mAria As String, ByVal mSetare As String, ByVal mUserID As String) As Boolean
        Using ms As New MemoryStream()
            oPivot.SaveLayoutToStream(ms)
            Return LayoutWrite(oUser, mAria, mSetare, mUserID, Text.Encoding.UTF8.GetString(ms.ToArray()))
        End Using
    End Function

    ''' <summary>
    ''' Restores the layout PivotGridControl_SaveLayout stored; False when none is stored.
    ''' </summary>
    Public Function PivotGridControl_ReadLayout(ByVal oUser As CUser, ByVal oPivot As Object, ByVal mAria As String, ByVal mSetare As String, ByVal mUserID As String) As Boolean
        Dim mValue As String = ""
        If Not LayoutRead(oUser, mAria, mSetare, mUserID, mValue) OrElse mValue = "" Then Return False
        Using ms As New MemoryStream(Text.Encoding.UTF8.GetBytes(mValue))
            oPivot.RestoreLayoutFromStream(ms)
        End Using
        Return True
    End Function

    ''' <summary>
    ''' A random whole number from mMin to mMax, both included.
    ''' </summary>
    Public Function Random_Integer(ByVal mMin As Integer, ByVal mMax As Integer) As Integer
        SyncLock mRandom
            Return mRandom.Next(mMin, mMax + 1)
        End SyncLock
    End Function

    Public Class ArrayUtilities
        ''' <summary>
        ''' nCount different items of the list in random order (all of them when the list is shorter).
        ''' </summary>
        Public Function GetRandomSelection(ByVal nCount As Integer, ByVal mList As ArrayList) As ArrayList
            Dim pool As New ArrayList(mList)
            Dim res As New ArrayList()
            While res.Count < nCount AndAlso pool.Count > 0
                Dim i As Integer = Random_Integer(0, pool.Count - 1)
                res.Add(pool(i))
                pool.RemoveAt(i)
            End While
            Return res
        End Function
    End Class

    ''' <summary>
    ''' Runs a prcLayoutSettings_* procedure (@aria, @setare, @user and, for Write, @valoare) and
    ''' returns what it selects; Nothing on a database error.
    ''' </summary>
    Private Function RunLayoutProc(ByVal oUser As CUser, ByVal mProc As String, ByVal mAria As String, ByVal mSetare As String, ByVal mUserID As String, ByVal mValoare As String) As DataSet
        Dim ds As New DataSet
        Try
            Using cn As New SqlConnection(oUser.mConnectString), cmd As New SqlCommand(mProc, cn), da As New SqlDataAdapter(cmd)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = oUser.ConnectionTimeout
                cmd.Parameters.Add("@aria", SqlDbType.VarChar).Value = mAria
                cmd.Parameters.Add("@setare", SqlDbType.VarChar).Value = mSetare
                If mValoare IsNot Nothing Then cmd.Parameters.Add("@valoare", SqlDbType.NText).Value = mValoare
                cmd.Parameters.Add("@user", SqlDbType.VarChar).Value = mUserID
                da.Fill(ds)
            End Using
            Return ds
        Catch ex As SqlException
            Return Nothing
        End Try
    End Function

End Module
End Namespace
