' Keeps an ordered list of FieldsIBindingListRecord objects on top of CollectionBase and exposes
' it through IBindingList so data-bound controls can add, edit and remove rows. Inserts, removals
' and clears made through the inner List reach the CollectionBase completion hooks, which turn
' them into ListChanged notifications. The public ListChanged event only stores subscribers, and
' notifications are raised through OnListChanged. Sorting, searching and indexes are reported as
' unsupported, and their members throw.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Public Class FieldsIBindingListRecords
    Inherits System.Collections.CollectionBase
    Implements IBindingList

    ''' <summary>
    ''' Goes through List, so OnInsertComplete fires and bound consumers receive an ItemAdded
    ''' notification.
    ''' </summary>
    Public Sub Add(ByVal [record] As FieldsIBindingListRecord)
        List.Add([record])
    End Sub
    Default Public ReadOnly Property Item(ByVal idx As Integer) As FieldsIBindingListRecord
        Get
            Return DirectCast(List(idx), FieldsIBindingListRecord)
        End Get
    End Property

    ''' <summary>
    ''' Linear search by Name that returns the first matching record, or Nothing when no record has
    ''' that name; each lookup scans from the start.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal _name As String) As FieldsIBindingListRecord
        Get
            Dim idx As Integer = -1

            For i As Integer = 0 To Count - 1
                If DirectCast(List(i), FieldsIBindingListRecord).Name = _name Then
                    idx = i
                    Exit For
                End If
            Next

            If (idx <> -1) Then
                Return DirectCast(List(idx), FieldsIBindingListRecord)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Function IndexOf(ByVal [record] As FieldsIBindingListRecord) As Integer
        Return List.IndexOf([record])
    End Function

    ''' <summary>
    ''' Binding consumers call this when a new row begins: the record is built with this list as its
    ''' argument and appended, which raises ItemAdded before the record is returned.
    ''' </summary>
    Public Function AddNew() As Object Implements IBindingList.AddNew
        Dim r As FieldsIBindingListRecord = New FieldsIBindingListRecord(Me)
        List.Add(r)
        Return r
    End Function

    ''' <summary>
    ''' All three Allow flags are fixed at True, so bound controls offer editing, new rows and
    ''' deletion.
    ''' </summary>
    Public ReadOnly Property AllowEdit() As Boolean Implements IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property AllowNew() As Boolean Implements IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property AllowRemove() As Boolean Implements IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Holds the real subscriber list; the public ListChanged event forwards its add and remove to
    ''' it.
    ''' </summary>
    Private Event listChangedHandler As System.ComponentModel.ListChangedEventHandler

    ''' <summary>
    ''' Its RaiseEvent block is empty, so notifications go through OnListChanged and not RaiseEvent
    ''' ListChanged.
    ''' </summary>
    Public Custom Event ListChanged As ListChangedEventHandler Implements IBindingList.ListChanged
        AddHandler(ByVal value As ListChangedEventHandler)
            AddHandler listChangedHandler, value
        End AddHandler
        RemoveHandler(ByVal value As ListChangedEventHandler)
            RemoveHandler listChangedHandler, value
        End RemoveHandler
        RaiseEvent(ByVal sender As Object, ByVal e As ListChangedEventArgs)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Friend, so other types in this assembly can raise notifications too. listChangedHandlerEvent
    ''' is the delegate field VB keeps for the private event; it is Nothing until a handler is
    ''' attached, and the check skips raising in that case.
    ''' </summary>
    Friend Sub OnListChanged(ByVal args As ListChangedEventArgs)
        If Not listChangedHandlerEvent Is Nothing Then
            RaiseEvent listChangedHandler(Me, args)
        End If
    End Sub

    ''' <summary>
    ''' Runs after CollectionBase has removed the item, so the index reported is the position the
    ''' item held before removal.
    ''' </summary>
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
    End Sub
    Protected Overrides Sub OnClearComplete()
        MyBase.OnClearComplete()
        ' Reset with index -1 tells consumers to re-read the whole list rather than one row.
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        MyBase.OnInsertComplete(index, value)
        OnListChanged(New ListChangedEventArgs(ListChangedType.ItemAdded, index))
    End Sub

    ''' <summary>
    ''' The sort, search and index members all throw NotSupportedException; SupportsSorting,
    ''' SupportsSearching and IsSorted return False, which tells binding consumers not to call them.
    ''' </summary>
    Public Sub AddIndex(ByVal pd As PropertyDescriptor) Implements IBindingList.AddIndex
        Throw New NotSupportedException
    End Sub

    Public Sub ApplySort(ByVal pd As PropertyDescriptor, ByVal dir As ListSortDirection) Implements IBindingList.ApplySort
        Throw New NotSupportedException
    End Sub

    Public Function Find(ByVal [property] As PropertyDescriptor, ByVal key As Object) As Integer Implements IBindingList.Find
        Throw New NotSupportedException
    End Function

    Public ReadOnly Property IsSorted() As Boolean Implements IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property

    Public Sub RemoveIndex(ByVal pd As PropertyDescriptor) Implements IBindingList.RemoveIndex
        Throw New NotSupportedException
    End Sub

    Public Sub RemoveSort() Implements IBindingList.RemoveSort
        Throw New NotSupportedException
    End Sub

    Public ReadOnly Property SortDirection() As ListSortDirection Implements IBindingList.SortDirection
        Get
            Throw New NotSupportedException
        End Get
    End Property

    Public ReadOnly Property SortProperty() As PropertyDescriptor Implements IBindingList.SortProperty
        Get
            Throw New NotSupportedException
        End Get
    End Property

    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements IBindingList.SupportsChangeNotification
        Get
            ' True tells bound controls that ListChanged is raised, so they can refresh from it.
            Return True
        End Get
    End Property

    Public ReadOnly Property SupportsSearching() As Boolean Implements IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property SupportsSorting() As Boolean Implements IBindingList.SupportsSorting
        Get
            Return False
        End Get
    End Property

End Class
