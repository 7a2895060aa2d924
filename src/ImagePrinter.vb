''' <summary>
''' Prints one image on a single page, shrinking it to fit the page when it is too large. PrintImage
''' creates a PrintDocument, hooks HandlePrintPage, stores the image and calls Print; the handler
''' draws the image, unhooks itself, clears the document and disposes the image. A non-Nothing
''' document marks a print in progress, and a second PrintImage call during it throws. The caller
''' gives up the image, which is disposed when the print ends.
''' </summary>
Public Class ImagePrinter

    ''' <summary>
    ''' Set only for the length of one PrintImage call; IsBusy reads it.
    ''' </summary>
    Dim _document As Printing.PrintDocument = Nothing
    Dim _image As Image

    Public Sub New()
    End Sub

    Public ReadOnly Property IsBusy() As Boolean
        Get
            Return _document IsNot Nothing
        End Get
    End Property

    Public Sub PrintImage(ByVal img As Image)
        If Me.IsBusy Then
            Throw New InvalidOperationException("An image is already printing.")
        End If
        _document = New Printing.PrintDocument
        AddEventHandlers(_document)
        _image = img
        ' Print raises PrintPage before it returns, so _image must be set first. A print that
        ' fails before its page is drawn is released here as the page handler releases it.
        Try
            _document.Print()
        Finally
            ' False when the page handler already ran, so the image is disposed exactly once.
            If Me.IsBusy Then
                Me.RemoveEventHandlers(_document)
                _document = Nothing
                _image.Dispose()
            End If
        End Try
    End Sub

    Private Sub AddEventHandlers(ByRef document As Printing.PrintDocument)
        AddHandler document.PrintPage, AddressOf HandlePrintPage
    End Sub

    Private Sub HandlePrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        ' PageBounds covers the whole sheet, not the margin area, so drawing starts at the page
        ' corner.
        Dim rect As Rectangle = e.PageBounds
        Dim size As RectangleF = Me.GetImageSize(rect)
        e.Graphics.DrawImage(_image, size)

        ' A single page ends the print job.
        e.HasMorePages = False

        Me.RemoveEventHandlers(_document)
        _document = Nothing

        _image.Dispose()
    End Sub

    Private Sub RemoveEventHandlers(ByRef document As Printing.PrintDocument)
        RemoveHandler document.PrintPage, AddressOf HandlePrintPage
    End Sub

    Private Function GetImageSize(ByVal pageBounds As Rectangle) As RectangleF
        With _image.GetBounds(GraphicsUnit.Point)
            Dim aspect As Double = .Width / .Height
            Dim size As RectangleF = Nothing
            size.X = pageBounds.X
            size.Y = pageBounds.Y
            ' Width is tested first. Example: a 1200 by 900 image on an 850 by 1100 page gets
            ' width 850 and height 850 / 1.333 = 637.5.
            If .Width > pageBounds.Width Then
                size.Width = pageBounds.Width
                size.Height = CSng(size.Width / aspect)
            ElseIf .Height > pageBounds.Height Then
                size.Height = pageBounds.Height
                size.Width = CSng(size.Height * aspect)
            Else
                ' Images that already fit keep their own size and are never enlarged.
                size.Width = .Width
                size.Height = .Height
            End If
            Return size
        End With
    End Function

    Private Sub ImagePrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
