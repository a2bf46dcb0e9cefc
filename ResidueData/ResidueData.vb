Option Compare Text
Imports System.ComponentModel

''' <summary>
''' A residue data file: a header "Time", then one name per compartment, and one row per sampling
''' time, the values split by ValueDelimiter. Rows holding a CommentString marker are comments.
''' </summary>
Public Class ResidueData

    ''' <summary>
    ''' Full path of the loaded file, "" before a file is chosen.
    ''' </summary>
    Public Property FileName As String = ""

    ''' <summary>
    ''' The file's lines as read.
    ''' </summary>
    Public Property FileArray As String()

    ''' <summary>
    ''' Comment markers, several separated by "|".
    ''' </summary>
    Public Property CommentString As String = "#"

    Public Property ValueDelimiter As String = vbTab

    ''' <summary>
    ''' One entry per data column; Nothing until a file has been processed.
    ''' </summary>
    Public Property CompartmentResidueData As List(Of CompartmentResidueData)

End Class
