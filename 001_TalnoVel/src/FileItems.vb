''' <summary>
''' The files found in a folder, 1-based as Item(i) is read by the processing loops.
''' </summary>
Public Class FileItems
    ''' <summary>
    ''' Holds the files in the order they were added; the list itself is 0-based.
    ''' </summary>
    Private ReadOnly mItems As New List(Of FileItem)

    ''' <summary>
    ''' FileCount and PageCount are stored as given. OpenFolderToCollection passes 0 for both.
    ''' </summary>
    Public Sub Add(ByVal Name As String, ByVal FullPath As String, ByVal FileCount As Integer, ByVal PageCount As Integer, ByVal IsPDF As Boolean)
        mItems.Add(New FileItem With {.Name = Name, .FullPath = FullPath, .FileCount = FileCount, .PageCount = PageCount, .IsPDF = IsPDF})
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return mItems.Count
        End Get
    End Property

    ''' <summary>
    ''' Index 1 reads mItems(0). Index 0, or Count + 1, makes the List throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As FileItem
        Get
            Return mItems(Index - 1)
        End Get
    End Property
End Class

Public Class FileItem
    Public Name As String
    Public FullPath As String
    Public FileCount As Integer
    Public PageCount As Integer
    Public IsPDF As Boolean
End Class
