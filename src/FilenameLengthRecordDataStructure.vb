' Holds per-file data on a name, its current and new full paths and a stored name length, and
' collects these records in an indexable list. FilenameLengthRecordArray wraps an untyped
' ArrayList, and its typed Add and Item setter admit only FilenameLengthRecord values, so each
' read can cast back safely.
Option Strict On

Public Class FilenameLengthRecord

    Private _filename As String
    Public Property Filename() As String
        Get
            Return _filename
        End Get
        Set(ByVal value As String)
            _filename = value
        End Set
    End Property

    Private _fullpath As String
    Public Property Fullpath() As String
        Get
            Return _fullpath
        End Get
        Set(ByVal value As String)
            _fullpath = value
        End Set
    End Property

    Private _newfullpath As String
    Public Property NewFullpath() As String
        Get
            Return _newfullpath
        End Get
        Set(ByVal value As String)
            _newfullpath = value
        End Set
    End Property

    ''' <summary>
    ''' Stored independently of Filename, so nothing here keeps the two consistent.
    ''' </summary>
    Private _filenameLength As Integer
    Public Property FilenameLength() As Integer
        Get
            Return _filenameLength
        End Get
        Set(ByVal value As Integer)
            _filenameLength = value
        End Set
    End Property

End Class

Public Class FilenameLengthRecordArray
    Private _arraylist As New Collections.ArrayList

    Default Public Property Item(ByVal index As Integer) As FilenameLengthRecord
        Get
            ' An index outside 0 to Count minus one throws ArgumentOutOfRangeException from
            ' ArrayList.
            Return CType(_arraylist(index), FilenameLengthRecord)
        End Get
        Set(ByVal Value As FilenameLengthRecord)
            _arraylist(index) = Value
        End Set
    End Property

    Public Sub Add(ByVal record As FilenameLengthRecord)
        _arraylist.Add(record)
    End Sub

    Public Sub Clear()
        _arraylist.Clear()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return _arraylist.Count
        End Get
    End Property

    Public Sub RemoveAt(ByVal index As Integer)
        ' Later records shift down one index, so removing while looping forward skips elements.
        _arraylist.RemoveAt(index)
    End Sub

    Public Sub Remove(ByVal record As FilenameLengthRecord)
        ' Matching uses reference equality because the record does not override Equals, so only
        ' the first identical instance goes, and an absent record changes nothing.
        _arraylist.Remove(record)
    End Sub

End Class
