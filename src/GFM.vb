Imports MadMilkman.Ini

''' <summary>
''' Image and game-list helpers shared by the forms.
''' </summary>
Module GFM

    ''' <summary>
    ''' The image in a file, copied so that the file is not kept open or locked: the box art shown
    ''' is later deleted or overwritten.
    ''' </summary>
    Public Function SafeImageFromFile(path As String) As Image
        Using fs As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read), img As Image = Image.FromStream(fs)
            Return New Bitmap(img)
        End Using
    End Function

    ''' <summary>
    ''' The picture held in a Base64 string, such as noBoxArtImage.
    ''' </summary>
    Public Function Base64ToImage(base64 As String) As Image
        Using ms As New IO.MemoryStream(Convert.FromBase64String(base64)), img As Image = Image.FromStream(ms)
            Return New Bitmap(img)
        End Using
    End Function

    ''' <summary>
    ''' A new image of the given size, or, when preserveAspectRatio is True, the largest that fits in
    ''' it with the image's own shape.
    ''' </summary>
    Public Function ResizeImage(image As Image, size As Size, preserveAspectRatio As Boolean) As Image
        If preserveAspectRatio Then
            Dim scale As Double = Math.Min(size.Width / image.Width, size.Height / image.Height)
            size = New Size(CInt(image.Width * scale), CInt(image.Height * scale))
        End If

        Dim resized As New Bitmap(size.Width, size.Height)
        Using g As Graphics = Graphics.FromImage(resized)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(image, 0, 0, size.Width, size.Height)
        End Using
        Return resized
    End Function

    ''' <summary>
    ''' Hands a file or web address to the system's program for it, as Process.Start does on
    ''' Windows. Mono's Process.Start fails to hand them on, so there xdg-open gets them.
    ''' </summary>
    Public Sub OpenWithSystem(target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & target & """")
        Else
            Process.Start(target)
        End If
    End Sub

    ''' <summary>
    ''' True when the all-games.ini at iniPath already has a section named gameName.
    ''' </summary>
    Public Function CheckForDuplicateGameName(iniPath As String, gameName As String) As Boolean
        Dim ini As New IniFile(New IniOptions())
        ini.Load(iniPath)
        Return ini.Sections(gameName) IsNot Nothing
    End Function

End Module
