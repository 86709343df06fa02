''' <summary>
''' An entry of the lists and the command box: an ID, the text shown and sorted by, and a flag.
''' </summary>
Public Class LstItem
    Public LstItemID As Integer
    Public LstItemText As String
    Public LstItemCheck As Boolean

    Public Sub New(ByVal ID As Integer, ByVal Text As String, ByVal Check As Boolean)
        LstItemID = ID
        LstItemText = Text
        LstItemCheck = Check
    End Sub

    Public Overrides Function ToString() As String
        Return LstItemText
    End Function
End Class
