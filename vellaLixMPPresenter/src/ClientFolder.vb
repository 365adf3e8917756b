''' <summary>
''' Manages a client's photo, stored in a folder named after the client's Guid under a local
''' document root and, in network installations, mirrored under a shared root. Each read of the
''' folder properties rebuilds the path and creates the folder if needed. Loading prefers the local
''' file and, when online, falls back to copying the shared file down. Saving copies to the local
''' folder and then to the shared one, and both load and save return the image read back from the
''' local file. Handled failures show a message box and return a clone of the anonymous resource
''' image instead.
''' </summary>
Public Class ClientFolder
    Private _clientGUID As System.Guid

    Public Sub New(ByVal ClientGUID As System.Guid)
        _clientGUID = ClientGUID
    End Sub

    ''' <summary>
    ''' Appends the Guid to the configured local root and creates the folder if it is absent. A
    ''' failure to create the folder is not caught here and reaches the caller.
    ''' </summary>
    Private Function getLocalSaveLocation() As String
        Dim LocalSaveLocation As String = MPLicense.Config.getDocumentStorageLocal()
        LocalSaveLocation += "\" + _clientGUID.ToString

        If My.Computer.FileSystem.DirectoryExists(LocalSaveLocation) = False Then
            My.Computer.FileSystem.CreateDirectory(LocalSaveLocation)
        End If

        Return LocalSaveLocation
    End Function

    ''' <summary>
    ''' An empty network root is returned unchanged, and any error while creating the folder yields
    ''' an empty string. Callers therefore treat an empty result as meaning there is no shared
    ''' location.
    ''' </summary>
    Private Function getNetworkSaveLocation() As String
        Dim networkSaveLocation As String = MPLicense.Config.getDocumentStorageNetwork()
        Try
            If networkSaveLocation <> String.Empty Then
                networkSaveLocation += "\" + _clientGUID.ToString
                If My.Computer.FileSystem.DirectoryExists(networkSaveLocation) = False Then
                    My.Computer.FileSystem.CreateDirectory(networkSaveLocation)
                End If
            End If
        Catch
            Return ""
        End Try


        Return networkSaveLocation

    End Function

    Public ReadOnly Property LocalSaveLocation() As String
        Get
            Return getLocalSaveLocation()
        End Get
    End Property

    Public ReadOnly Property NetworkSaveLocation() As String
        Get
            Return getNetworkSaveLocation()
        End Get
    End Property

    Public Function LoadClientImage(ByVal Online As Boolean) As Image
        Dim LocalSaveLocation As String = Me.LocalSaveLocation
        If Len(LocalSaveLocation) > 0 Then
            Dim filePath As String = System.IO.Path.Combine(LocalSaveLocation, "ClientImage")
            ' With no local copy, the shared copy is fetched only when the installation is
            ' networked and the caller reports being online. In every other case control falls
            ' through to the placeholder at the end.
            If My.Computer.FileSystem.FileExists(filePath) = False Then
                If MPLicense.Config.getIsNetworkVersion = True Then
                    If Online = True Then
                        Dim networkSaveLocation As String = Me.NetworkSaveLocation
                        If Len(networkSaveLocation) > 0 Then
                            Dim networkImageFilePath As String = System.IO.Path.Combine(networkSaveLocation, "ClientImage")
                            If My.Computer.FileSystem.FileExists(networkImageFilePath) Then
                                Try
                                    ' The shared file is copied into the local folder first, so
                                    ' later loads find it locally, and is then read from that
                                    ' local copy.
                                    My.Computer.FileSystem.CopyFile(networkImageFilePath, System.IO.Path.Combine(LocalSaveLocation, "ClientImage"), True)
                                    ' Image.FromFile keeps the file locked until the image is
                                    ' disposed. Returning a clone and disposing the original
                                    ' leaves the file free to be overwritten or deleted.
                                    Using sourceImage As Image = Image.FromFile(filePath)
                                        Return CType(sourceImage.Clone, Image)
                                    End Using
                                Catch ex As Exception
                                    MessageBox.Show("Error loading image" + ControlChars.NewLine + ex.Message, "vellaLix Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Return CType(My.Resources.anonymous.Clone, Image)
                                End Try
                            End If
                        End If
                    End If
                End If
            Else
                Try
                    Using sourceImage As Image = Image.FromFile(filePath)
                        Return CType(sourceImage.Clone, Image)
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Error loading image" + ControlChars.NewLine + ex.Message, "vellaLix Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

        ' Reached when the local root is empty, when no local file exists and no shared copy could
        ' be fetched, or when loading the local file failed.
        Return CType(My.Resources.anonymous.Clone, Image)

    End Function

    ''' <summary>
    ''' Copies the chosen file into the client's folders and returns the image read back from the
    ''' local copy. It returns the placeholder if the local copy or the read fails.
    ''' </summary>
    Public Function SaveClientImage(ByVal filePath As String, ByVal Online As Boolean) As Image

        Dim LocalSaveLocation As String = Me.LocalSaveLocation

        If LocalSaveLocation = String.Empty Then
            Return CType(My.Resources.anonymous.Clone, Image)
        End If

        Dim imagePath As String

        imagePath = System.IO.Path.Combine(LocalSaveLocation, "ClientImage")
        Try
            ' Overwrites any existing image. If this copy fails, the shared copy is not attempted.
            My.Computer.FileSystem.CopyFile(filePath, imagePath, True)
        Catch ex As Exception
            MessageBox.Show("Copy of file to storage failed" + ControlChars.NewLine + ControlChars.NewLine + ex.Message, "File copy failed", MessageBoxButtons.OK)
            Return CType(My.Resources.anonymous.Clone, Image)
        End Try

        'if running in network mode save the image to the
        'common directory
        Dim networkImagePath As String = ""
        If MPLicense.Config.getIsNetworkVersion And Online Then
            Dim networkSaveLocation As String = Me.NetworkSaveLocation
            ' Skipped when there is no shared location, or when it resolves to the same folder as
            ' the local one (compared ignoring case), which would copy the file onto itself.
            If Not IsDBNull(networkSaveLocation) AndAlso Not networkSaveLocation = String.Empty AndAlso Not networkSaveLocation.ToLower = LocalSaveLocation.ToLower Then
                networkImagePath = System.IO.Path.Combine(Me.NetworkSaveLocation, "ClientImage")
                ' NetworkSaveLocation is re-evaluated on each read. A failure on the shared side
                ' only shows a warning, and the local image is still returned.
                If My.Computer.FileSystem.DirectoryExists(Me.NetworkSaveLocation) = False Then
                    MessageBox.Show("Network shared save location not found" + ControlChars.NewLine + "Cannot save the image to the shared directory", "Network location not available", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    Try
                        My.Computer.FileSystem.CopyFile(filePath, networkImagePath, True)
                    Catch ex As Exception
                        MessageBox.Show("Copy of Image to Network storage failed" + ControlChars.NewLine + ControlChars.NewLine + ex.Message, "Image copy failed", MessageBoxButtons.OK)
                    End Try
                End If
            End If
        End If

        Try
            ' Reads back the stored local copy rather than the source file, so the result reflects
            ' what was actually saved.
            Using sourceImage As Image = Image.FromFile(imagePath)
                Return CType(sourceImage.Clone, Image)
            End Using
        Catch ex As Exception
            MessageBox.Show("Error loading image" + ControlChars.NewLine + ex.Message, "vellaLix Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return CType(My.Resources.anonymous.Clone, Image)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the local image and, when networked, the shared one. Any exception is swallowed, so
    ''' a file that cannot be deleted is left in place without notice.
    ''' </summary>
    Public Sub DeleteClientImage()
        Dim strFileName As String = "ClientImage"
        Dim ImagePath As String = System.IO.Path.Combine(LocalSaveLocation, strFileName)
        Try
            'delete the local copy of the image
            If My.Computer.FileSystem.FileExists(ImagePath) Then
                My.Computer.FileSystem.DeleteFile(ImagePath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
            End If

            If MPLicense.Config.getIsNetworkVersion AndAlso Not IsDBNull(NetworkSaveLocation) AndAlso Not NetworkSaveLocation = String.Empty Then
                Dim networkFilePath = String.Empty
                networkFilePath = System.IO.Path.Combine(NetworkSaveLocation, strFileName)
                If My.Computer.FileSystem.DirectoryExists(NetworkSaveLocation) Then
                    My.Computer.FileSystem.DeleteFile(networkFilePath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                End If
            End If

        Catch ex As Exception
            'no worries
            'can't delete it so as long as it is not there
        End Try
    End Sub

    ''' <summary>
    ''' Scales the image to 80% of its width and height into a new temporary PNG. It repeats on its
    ''' own output until the file is no larger than 100000 bytes. Each intermediate temporary file
    ''' is deleted, but the input file is not.
    ''' </summary>
    Public Function ResizeClientImage(ByVal imgLocation As String) As String

        Dim img As Drawing.Image = Drawing.Image.FromFile(imgLocation)
        ' The Double product is rounded when converted to Integer. For example, 1000x750 becomes
        ' 800x600, and a second pass gives 640x480.
        Dim intWidth As Integer = img.Width * 0.8
        Dim intHeight As Integer = img.Height * 0.8
        Dim resizedImage As New Bitmap(intWidth, intHeight)

        Dim g As Graphics = Graphics.FromImage(resizedImage)
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.DrawImage(img, New Rectangle(0, 0, intWidth, intHeight), New Rectangle(0, 0, img.Width, img.Height), GraphicsUnit.Pixel)
        g.Dispose()

        Dim tempFile As String = My.Computer.FileSystem.GetTempFileName
        resizedImage.Save(tempFile, Drawing.Imaging.ImageFormat.Png)

        img.Dispose()
        resizedImage.Dispose()

        Dim objFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(tempFile)
        Dim fileSize As Long = objFileInfo.Length

        ' A 250000-byte result triggers another pass on this temporary file. The returned path is
        ' that of the final, smallest file.
        If fileSize > 100000 Then
            Dim currFilePath As String = tempFile
            tempFile = ResizeClientImage(tempFile)
            My.Computer.FileSystem.DeleteFile(currFilePath)
        End If

        Return tempFile
    End Function


End Class
