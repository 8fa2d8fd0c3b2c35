Option Explicit On
Option Strict On

Imports System.ComponentModel

''' <summary>
''' One record of FieldsIBindingListRecords: a field name, the file column linked to it (-1 when
''' none) and its FieldFieldField. A change of ColumnNr is sent to the owner list as ItemChanged.
''' </summary>
Public Class FieldsIBindingListRecord
    Private ReadOnly mParent As FieldsIBindingListRecords
    Private mColumnNr As Integer = -1

    Public Sub New(ByVal parent As FieldsIBindingListRecords)
        mParent = parent
    End Sub

    Public Sub New(ByVal parent As FieldsIBindingListRecords, ByVal name As String, ByVal columnNr As Integer, ByVal fieldFieldField As String)
        mParent = parent
        Me.Name = name
        mColumnNr = columnNr
        Me.FieldFieldField = fieldFieldField
    End Sub

    Public Property Name As String
    Public Property FieldFieldField As String

    Public Property ColumnNr As Integer
        Get
            Return mColumnNr
        End Get
        Set(ByVal value As Integer)
            mColumnNr = value
            Dim i = mParent.IndexOf(Me)
            If i >= 0 Then mParent.OnListChanged(New ListChangedEventArgs(ListChangedType.ItemChanged, i))
        End Set
    End Property
End Class
