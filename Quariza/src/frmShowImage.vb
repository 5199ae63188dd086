''' <summary>
''' Window that shows one picture, loaded either from a file path through DF.fnConvertFileToImage or
''' from a passed Image. Its copy menu puts the shown image on the clipboard, and double-clicking
''' the picture closes the window.
''' </summary>
Public Class frmShowImage
    Public Sub New(ByVal strFilePath As String)
        InitializeComponent()
        picPartImage1.Image = DF.fnConvertFileToImage(strFilePath)
    End Sub
    ''' <summary>
    ''' Image
    ''' </summary>
    ''' <param name="imgPicture"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal imgPicture As Image)
        InitializeComponent()
        picPartImage1.Image = imgPicture
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        Clipboard.SetImage(Me.picPartImage1.Image)
    End Sub

    Private Sub picPartImage1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPartImage1.DoubleClick
        Me.Close()
    End Sub
End Class
