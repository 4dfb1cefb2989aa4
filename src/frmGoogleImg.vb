Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' Image search for box art, opened by frmAddGame and frmEditGame with Show(Me) after they set
''' gameNameGoog and platformNameGoog. The chosen image goes into remoteGoogleImage and the owner's
''' pbArtwork.
''' </summary>
Public Class frmGoogleImg

    Public gameNameGoog As String = Nothing
    Public platformNameGoog As String = Nothing

    ' The tile that "Use Image" takes; its Tag is the image's address.
    Dim selectedTile As PictureBox = Nothing

    Private Sub frmGoogleImg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Image Search: " & gameNameGoog & " " & platformNameGoog

        Try
            Using wc As New Net.WebClient()
                Dim page As String = wc.DownloadString(My.Settings.ImageSearchUrl & HttpUtility.UrlEncode(gameNameGoog & " " & platformNameGoog))

                ' Every absolute http or https address of a PNG, JPEG, GIF or BMP image on the page.
                For Each address As Match In Regex.Matches(page, "https?://[^""'<>\s]+?\.(png|jpe?g|gif|bmp)(?=[""'<>\s])", RegexOptions.IgnoreCase)
                    Dim tile As New PictureBox With {.Size = New Size(122, 170), .SizeMode = PictureBoxSizeMode.StretchImage,
                                                     .BorderStyle = BorderStyle.FixedSingle, .Tag = address.Value}
                    tile.Image = Image.FromStream(New IO.MemoryStream(wc.DownloadData(address.Value)))
                    AddHandler tile.Click, AddressOf tile_Click
                    AddHandler tile.DoubleClick, AddressOf btnUseImage_Click
                    flpResults.Controls.Add(tile)
                Next
            End Using
        Catch ex As Exception
            MessageBox.Show("The image search failed: " & ex.Message, "Image search", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        If flpResults.Controls.Count = 0 Then
            MessageBox.Show("No images were found for '" & gameNameGoog & "'.", "Image search", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            tile_Click(flpResults.Controls(0), EventArgs.Empty)
        End If
    End Sub

    Private Sub tile_Click(sender As Object, e As EventArgs)
        If selectedTile IsNot Nothing Then selectedTile.BorderStyle = BorderStyle.FixedSingle
        selectedTile = sender
        selectedTile.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub btnUseImage_Click(sender As Object, e As EventArgs) Handles btnUseImage.Click
        If TypeOf sender Is PictureBox Then tile_Click(sender, e)
        If selectedTile Is Nothing Then Exit Sub

        ' The tile holds the image as it was downloaded for the results.
        remoteGoogleImage = selectedTile.Image
        Dim ownerArtwork As PictureBox = Owner.Controls.Find("pbArtwork", True)(0)
        ownerArtwork.Image = remoteGoogleImage
        ownerArtwork.SizeMode = PictureBoxSizeMode.StretchImage
        If TypeOf Owner Is frmEditGame Then DirectCast(Owner, frmEditGame).boxArtHasChanged = True

        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub frmGoogleImg_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
