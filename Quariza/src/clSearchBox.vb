''' <summary>
''' Search box whose Text reads and writes its inner txtKeyword box, and which stores an integer
''' display position in fnSetDisplyIndex, starting at 0.
''' </summary>
Public Class clSearchBox
    Dim intDisplyIndex As Integer = 0

    Public Property fnSetDisplyIndex As Integer
        Get
            Return intDisplyIndex
        End Get
        Set(ByVal value As Integer)
            intDisplyIndex = value
        End Set
    End Property
    Public Overrides Property Text As String
        Get
            Return txtKeyword.Text
        End Get
        Set(ByVal value As String)
            txtKeyword.Text = value
        End Set
    End Property
End Class
