Public Class InsertTests
    Inherits FormTest

    ' Mono's clipboard gives no image back, so the picture is handed to image1 as imageload does.
    <Fact>
    Public Sub LoadedImageGoesThroughTheWidthPromptAndBecomesTheLastImage()
        Form.image1.Image = New Bitmap(800, 600)
        Form.imagewidth()
        Assert.StartsWith("Picture Width Control", Assert.Single(Dialogs))
        Assert.Same(Form.image1.Image, Form.image2.Image)
        Clipboard.Clear()
        Form.mnulastimage.PerformClick()
        Assert.True(Clipboard.ContainsImage())
        Assert.Equal(New Size(672, 504), CType(Form.ResizeBitmap(Form.image2.Image, 672, 504), Bitmap).Size)
    End Sub
End Class
