' Lets the user annotate body chart images kept in a client folder with lines, arrows, ellipses,
' rectangles and text. The image files in the folder are read into a list of in-memory records,
' and that list is bound to a thumbnail grid. Focusing a thumbnail row opens that file through a
' temporary working copy in the annotation viewer. Toggle buttons set the colour and thickness
' that new annotations take, and a running z-order counter stacks them. Saving merges the
' annotations into the image and writes it back through a temp file, then rebuilds the thumbnails
' with the focus handler detached.
Imports System.IO
Imports DevExpress.XtraEditors
Imports Vintasoft.Imaging
Imports Vintasoft.Imaging.Annotation
Imports Vintasoft.Imaging.Metadata
Imports Vintasoft.Imaging.Drawing
Imports Vintasoft.Imaging.Codecs.Decoders
Imports Vintasoft.Imaging.Codecs.Encoders
Imports Vintasoft.Imaging.Codecs
Imports Vintasoft.Imaging.Codecs.ImageFiles
Imports Vintasoft.Annotation


Public Class BodyChart

#Region "Class BodyChartImage"
   ''' <summary>
   ''' Snapshot of one image file for the thumbnail grid. The decoded image is disposed before the
   ''' constructor returns, so the record keeps only bytes, names and timestamps, not an open file.
   ''' </summary>
   Private Class BodyChartImage
      Public Property FileName() As String
         Get
            Return m_FileName
         End Get
         Set
            m_FileName = Value
         End Set
      End Property
      Private m_FileName As String
      Public Property ImageData() As Byte()
         Get
            Return m_ImageData
         End Get
         Set
            m_ImageData = Value
         End Set
      End Property
      Private m_ImageData As Byte()
      Public Property FullName() As String
         Get
            Return m_FullName
         End Get
         Set
            m_FullName = Value
         End Set
      End Property
      Private m_FullName As String
      Public Property LastWriteDateTime() As DateTime
         Get
            Return m_LastWriteDateTime
         End Get
         Set
            m_LastWriteDateTime = Value
         End Set
      End Property
      Private m_LastWriteDateTime As DateTime
      Public Property CreationDateTime() As DateTime
         Get
            Return m_CreationDateTime
         End Get
         Set
            m_CreationDateTime = Value
         End Set
      End Property
      Private m_CreationDateTime As DateTime
      ''' <summary>
      ''' Throws if the file cannot be decoded as an image. PopulateAnnotationThumbnailViewer
      ''' catches this for each file.
      ''' </summary>
      Public Sub New(Info As FileInfo)
         Using sourceImage As Image = Image.FromFile(Info.FullName)
            Me.ImageData = ImageToByteArray(sourceImage)
         End Using
         Me.FullName = Info.FullName
         Me.CreationDateTime = Info.CreationTime
         Me.LastWriteDateTime = Info.LastWriteTime
         Me.FileName = Info.Name
      End Sub

      ''' <summary>
      ''' Re-encodes the image as JPEG whatever the source format, so the thumbnails of PNG, BMP or
      ''' TIFF files are held as JPEG bytes.
      ''' </summary>
      Private Function ImageToByteArray(image As Image) As Byte()
         Dim s As New IO.MemoryStream()
         image.Save(s, System.Drawing.Imaging.ImageFormat.Jpeg)
         Dim b As Byte() = s.ToArray()
         s.Close()
         Return b
      End Function

   End Class
#End Region

#Region "Members"

   ''' <summary>
   ''' Registration values read from the licence configuration by index. The constructor uses them
   ''' to register the imaging and annotation libraries.
   ''' </summary>
   ReadOnly _user As String = MPLicense.Config.getK(8)
   ReadOnly _email As String = MPLicense.Config.getK(7)
   ReadOnly _emailServer As String = MPLicense.Config.getK(9)
   ReadOnly _regCodeImaging As String = MPLicense.Config.getK(2)
   ReadOnly _regCodeAnnotation As String = MPLicense.Config.getK(3)
   ReadOnly _regCodeImagingServer As String = MPLicense.Config.getK(4)
   ReadOnly _regCodeAnnotationServer As String = MPLicense.Config.getK(5)

   ''' <summary>
   ''' Path of the file being edited. Save and the save prompt in OpenFile write back to this path.
   ''' </summary>
   Dim _currentFile As String
   ''' <summary>
   ''' Temporary copy that the viewer actually opens, so the file in the client folder is not held
   ''' open while it is edited. OpenFile replaces it and deletes the previous one on each open.
   ''' </summary>
   Dim _workingFile As String
   Dim _lineColour As Color
   Dim _lineThickness As Integer
   ''' <summary>
   ''' Template that LoadDefaultBodyChart copies into the client folder. When it is empty, that
   ''' method looks for it under the user files folder and then under the application folder.
   ''' </summary>
   Dim _defaultBodyChart As String = My.Application.LANNEVEL.DefaultBodyChart
   ''' <summary>
   ''' Each annotation-creating button takes this value and increments it, so later annotations
   ''' stack above earlier ones. It is never reset when another image is opened.
   ''' </summary>
   Dim _zOrder As Integer = 0
   ''' <summary>
   ''' Backing list bound to grdThumbs. PopulateAnnotationThumbnailViewer replaces it with a new
   ''' instance and re-binds the grid.
   ''' </summary>
   Dim _il As List(Of BodyChartImage)
   ''' <summary>
   ''' Template for the active drawing tool. Each mouse-down in the viewer clones it to draw another
   ''' shape of the same kind. Nothing means no drawing tool is active.
   ''' </summary>
   Dim _currentAnnotation As AnnotationBase
   Dim _workingImage As VintasoftImage

   Dim _clientFolder As String

#End Region

   'Initialise and register
   Public Sub New(ClientFolder As String)
      ' A non-empty server name selects the server registration codes and server email; otherwise
      ' the workstation values are used. Registration runs before InitializeComponent, so the
      ' viewer controls are created after the libraries are registered.
      Dim serverName As String = ImagingGlobalSettings.ServerName
      If serverName.Length > 0 Then
         ImagingGlobalSettings.RegisterImaging(_user, _emailServer, _regCodeImagingServer)
         ImagingGlobalSettings.RegisterAnnotation(_regCodeAnnotationServer)
      Else
         ImagingGlobalSettings.RegisterImaging(_user, _email, _regCodeImaging)
         ImagingGlobalSettings.RegisterAnnotation(_regCodeAnnotation)
      End If

      InitializeComponent()
      _clientFolder = ClientFolder
   End Sub

#Region "Load Data"

   'Load Images from folder
   Public Sub LoadClient(ClientFolder As String)
      ' Switches to the new folder and rebuilds the thumbnail list. Whatever image the viewer has
      ' open stays loaded.
      _clientFolder = ClientFolder
      PopulateAnnotationThumbnailViewer()
   End Sub

   ''' <summary>
   ''' Creates a new chart for the client from the template, adds it to the grid and focuses it. If
   ''' no template can be found, it shows a message and changes nothing.
   ''' </summary>
   Public Sub LoadDefaultBodyChart()
      If String.IsNullOrEmpty(_defaultBodyChart) Then
         Dim DefaultBodyChartPath As String = Path.Combine(My.Application.LANNEVEL.UserFiles, "BodyChartMain.jpg")

         If My.Computer.FileSystem.FileExists(DefaultBodyChartPath) = True Then
            _defaultBodyChart = DefaultBodyChartPath
         Else
            DefaultBodyChartPath = Path.Combine(Application.StartupPath, "BodyChartMain.jpg")
            If My.Computer.FileSystem.FileExists(DefaultBodyChartPath) Then
               _defaultBodyChart = DefaultBodyChartPath
            Else
               XtraMessageBox.Show("The Body Chart image cannot be found - please " + _
                                   "go to Options > Client Details and select the " + _
                                   "Body Chart you wish to use.", "Body Chart not found", _
                                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
               Exit Sub
            End If
         End If
      End If

      ' The name is BodyChart_ plus a 14-digit local timestamp plus the template's extension. Two
      ' copies made within the same second share a name, and the second overwrites the first.
      Dim newFileName As String =
         Path.Combine(_clientFolder, "BodyChart_" & Format(Now, "yyyyMMddHHmmss")) &
         My.Computer.FileSystem.GetFileInfo(_defaultBodyChart).Extension
      My.Computer.FileSystem.CopyFile(_defaultBodyChart, newFileName, True)

      ' The focus handler is detached while the grid refreshes, so adding the row does not open an
      ' image in the middle of the update.
      RemoveHandler LayoutViewThumbs.FocusedRowChanged, AddressOf LayoutViewThumbs_FocusedRowChanged
      _il.Add(New BodyChartImage(My.Computer.FileSystem.GetFileInfo(newFileName)))
      grdThumbs.RefreshDataSource()
      AddHandler LayoutViewThumbs.FocusedRowChanged, AddressOf LayoutViewThumbs_FocusedRowChanged

      ' The row holds the file's full name (on Mono with "/" where the client folder's path has "\").
      Dim rowHandle As Integer = FindRowHandleForFile(_il.Last().FullName)
      ' Integer.MinValue is the not-found result of FindRowHandleForFile. Setting the focused row
      ' opens the file through FocusedRowChanged. When nothing is shown and the new row is 0,
      ' focus may already be on that row and raise no change, so LoadImage is called directly.
      If rowHandle <> Integer.MinValue Then
         LayoutViewThumbs.FocusedRowHandle = rowHandle
         LayoutViewThumbs.FocusedColumn = colImage
         If IsNothing(pageImageViewer.Image) AndAlso rowHandle = 0 Then
            LoadImage()
         End If
      End If
   End Sub

   Private Sub PopulateAnnotationThumbnailViewer()
      ' Extensions match case-insensitively, so .JPG is included. A file that fails to decode is
      ' reported in a message box and skipped, so one bad file does not stop the load.
      Dim extensions() As String = {".jpg", ".tiff", ".bmp", ".png", ".jpeg", ".tif"}
      Dim fileList = GetFilesByExtensions(My.Computer.FileSystem.GetDirectoryInfo(_clientFolder), extensions)
      _il = New List(Of BodyChartImage)()
      For i = 0 To fileList.Count() - 1
         Try
            Dim bci As New BodyChartImage(fileList.ElementAtOrDefault(i))
            _il.Add(bci)
         Catch ex As Exception
            MsgBox(ex.Message)
         End Try
      Next
      grdThumbs.DataSource = _il
   End Sub

   ''' <summary>
   ''' Matches on FileInfo.Extension exactly, so a name such as a.jpg.bak is left out. GetFiles runs
   ''' once here, but the Where filter is evaluated again each time the result is enumerated.
   ''' </summary>
   Public Shared Function GetFilesByExtensions(dirInfo As DirectoryInfo,
                                               ParamArray extensions() As String) _
                                               As IEnumerable(Of FileInfo)
      Dim exts As New HashSet(Of String)(extensions, StringComparer.OrdinalIgnoreCase)
      Return dirInfo.GetFiles().Where(Function(f) exts.Contains(f.Extension))
   End Function

#End Region

#Region "Load values"

   Private Sub btnCol_CheckedChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
   Handles btnCol3.CheckedChanged, btnCol1.CheckedChanged, btnCol5.CheckedChanged,
            btnCol9.CheckedChanged, btnCol7.CheckedChanged, btnCol4.CheckedChanged

      ' Each colour button carries its colour as its back colour. The choice applies only to
      ' annotations created or drawn afterwards, not to existing ones.
      _lineColour = DirectCast(sender, DevExpress.XtraEditors.CheckButton).Appearance.BackColor
   End Sub

   Private Sub LineWidth_CheckedChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
   Handles btnLine1.CheckedChanged, btnLine2.CheckedChanged, btnLine3.CheckedChanged,
            btnLine4.CheckedChanged

      ' The button's Tag is converted to an integer and doubled, so a Tag of 3 gives a width of 6.
      ' MakeLineThicknessImages uses the same doubling for its icons.
      _lineThickness =
         CInt(CType(sender, DevExpress.XtraEditors.CheckButton).Tag) * 2
   End Sub

#End Region

#Region "Line Width & Colours"

   ''' <summary>
   ''' Buttons in group index 1 get a 3D style and the shared image collection. The thickness icons
   ''' are then appended to that same collection, so their indexes follow any images already in it.
   ''' </summary>
   Private Sub BodyChart_Load(
      ByVal sender As System.Object,
      ByVal e As System.EventArgs) _
   Handles MyBase.Load
      Dim currentControl As Windows.Forms.Control
      For Each currentControl In LayoutControl1.Controls
         If TypeOf currentControl Is DevExpress.XtraEditors.CheckButton AndAlso
         CInt(CType(currentControl, DevExpress.XtraEditors.CheckButton).GroupIndex) = 1 Then
            CType(currentControl, DevExpress.XtraEditors.CheckButton).LookAndFeel.SetStyle3D()
            CType(currentControl, DevExpress.XtraEditors.CheckButton).LookAndFeel.UseDefaultLookAndFeel = False
            CType(currentControl, DevExpress.XtraEditors.CheckButton).ImageList = ImageCollection1
            CType(currentControl, DevExpress.XtraEditors.CheckButton).StyleController = Nothing
         End If
      Next

      'Create line thickness images
      MakeLineThicknessImages()

      'Load thumbnails
      PopulateAnnotationThumbnailViewer()
   End Sub

   ''' <summary>
   ''' Draws one 16x16 diagonal line icon for each step 1 to 4, with pen widths 2, 4, 6 and 8. Each
   ''' icon goes to the button named btnLine plus the step. Its index is Count - 1 because the icon
   ''' was just appended.
   ''' </summary>
   Private Sub MakeLineThicknessImages()
      Dim bm As Bitmap
      Dim gr As Graphics

      For i As Integer = 1 To 4
         bm = New Bitmap(16, 16)
         gr = Graphics.FromImage(bm)
         gr.Clear(SystemColors.Control)
         gr.DrawLine(New Pen(Color.Black, CSng(i * 2)), 0, 0, 16, 16)
         ImageCollection1.Images.Add(bm)
         CType(LayoutControl1.Controls.Item("btnLine" & i),
               DevExpress.XtraEditors.CheckButton).ImageList = ImageCollection1
         CType(LayoutControl1.Controls.Item("btnLine" & i),
               DevExpress.XtraEditors.CheckButton).ImageIndex = ImageCollection1.Images.Count - 1

      Next

   End Sub

   Private Sub chkArrow_CheckedChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
   Handles chkbtnSelect.CheckedChanged

      ' Reacts only when the button becomes checked; unchecking does nothing.
      If Not chkbtnSelect.Checked Then Exit Sub

      ' Clearing both the visual tool and the template stops mouse-down from starting new shapes.
      pageImageViewer.VisualTool = Nothing
      _currentAnnotation = Nothing

   End Sub

#End Region

#Region "Create Annotations"

   Private Sub chkbtnArrow_CheckedChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
   Handles chkbtnArrow.CheckedChanged

      ' Builds an arrow-capped line with the current colour, width and next z-order. It starts
      ' building it in the viewer and keeps it as the template cloned on later mouse-downs.
      If Not chkbtnArrow.Checked Then Exit Sub

      Dim annotation As New LineAnnotation()
      annotation.Outline.Width = _lineThickness
      annotation.Outline.Color = _lineColour
      annotation.Outline.EndCap.Style = LineCapStyles.Arrow
      annotation.ZOrder = _zOrder
      _zOrder += 1

      pageImageViewer.BuildAnnotation(annotation)
      _currentAnnotation = annotation

   End Sub

   Private Sub chkbtnCircle_CheckedChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
   Handles chkbtnCircle.CheckedChanged

      If Not chkbtnCircle.Checked Then Exit Sub

      Dim annotation As EllipseAnnotation = New EllipseAnnotation()
      ' The transparent fill keeps the chart underneath visible, leaving only the outline drawn.
      annotation.Symmetry = True
      annotation.BackColor = Color.Transparent
      annotation.Outline.Width = _lineThickness
      annotation.Outline.Color = _lineColour
      annotation.ZOrder = _zOrder
      _zOrder += 1

      pageImageViewer.BuildAnnotation(annotation)
      _currentAnnotation = annotation

   End Sub

   Private Sub chkbtnSquare_CheckedChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
   Handles chkbtnSquare.CheckedChanged

      If Not chkbtnSquare.Checked Then Exit Sub

      Dim annotation As RectangleAnnotation = New RectangleAnnotation()
      annotation.Symmetry = True
      annotation.BackColor = Color.Transparent
      annotation.Outline.Width = _lineThickness
      annotation.Outline.Color = _lineColour
      annotation.ZOrder = _zOrder
      _zOrder += 1

      pageImageViewer.BuildAnnotation(annotation)
      _currentAnnotation = annotation

   End Sub

   Private Sub chkbtnText_CheckedChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
   Handles chkbtnText.CheckedChanged

      If Not chkbtnText.Checked Then Exit Sub

      Dim annotation As New TextAnnotation
      ' Font size follows the image resolution. Placeholder text is shown until the user edits it.
      annotation.FontSizeDependsImageResolution = True
      annotation.Text = "Text"
      annotation.Outline.Width = _lineThickness
      annotation.Outline.Color = _lineColour
      annotation.ZOrder = _zOrder
      _zOrder += 1

      pageImageViewer.BuildAnnotation(annotation)
      _currentAnnotation = annotation

   End Sub

   Private Sub chkbtnLine_CheckedChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
   Handles chkbtnLine.CheckedChanged

      If Not chkbtnLine.Checked Then Exit Sub

      Dim annotation As New LineAnnotation()
      annotation.Outline.Width = _lineThickness
      annotation.Outline.Color = _lineColour
      annotation.ZOrder = _zOrder
      _zOrder += 1

      pageImageViewer.BuildAnnotation(annotation)
      _currentAnnotation = annotation

   End Sub

   ''' <summary>
   ''' Double-clicking ends drawing: checking the select button runs its handler, which clears the
   ''' visual tool and the template.
   ''' </summary>
   Private Sub pageImageViewer_MouseDoubleClick(
            ByVal sender As System.Object,
            ByVal e As System.Windows.Forms.MouseEventArgs) _
   Handles pageImageViewer.MouseDoubleClick
      ' Set the Select Tool to checked
      chkbtnSelect.Checked = True
   End Sub

   Private Sub pageImageViewer_MouseDown(
            ByVal sender As System.Object,
            ByVal e As System.Windows.Forms.MouseEventArgs) _
   Handles pageImageViewer.MouseDown

      ' Each click clones the template, so every shape is a separate annotation. Colour and width
      ' are applied again from the current choice, so a change made between clicks affects the
      ' next shape.
      If Not IsNothing(_currentAnnotation) Then
         Dim currentAnnotation As AnnotationBase = CType(_currentAnnotation.Clone(), AnnotationBase)
         currentAnnotation.Outline.Color = _lineColour
         currentAnnotation.Outline.Width = CSng(_lineThickness)
         pageImageViewer.BuildAnnotation(currentAnnotation)
      End If
   End Sub

#End Region

#Region "Open Save Print"

   Private Sub btnOpen_Click(
      sender As System.Object,
      e As System.EventArgs) _
   Handles btnOpen.Click
      LoadDefaultBodyChart()
   End Sub

   ' SAVE
   Private Sub btnSave_Click(
      sender As System.Object,
      e As System.EventArgs) _
   Handles btnSave.Click

      ' Does nothing when no image is open.
      If IsNothing(pageImageViewer.Image) Then
         Exit Sub
      End If

      Try
         ' Burns the annotations on image 0 into its pixels. The result goes to a temp file using
         ' the encoder for the current file's extension and is then copied over the original, so a
         ' failed encode leaves the original untouched.
         pageImageViewer.Annotations.MergeImageWithAnnotations(0)

         Dim tempFile As String = My.Computer.FileSystem.GetTempFileName
         pageImageViewer.Image.Save(tempFile, AvailableEncoders.CreateEncoder(_currentFile))
         My.Computer.FileSystem.CopyFile(tempFile, _currentFile, True)
         My.Computer.FileSystem.DeleteFile(tempFile)
      Catch ex As Exception
         XtraMessageBox.Show(ex.Message, "Error saving file", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

      ' The list is rebuilt so the thumbnail shows the saved pixels. The handler is detached so
      ' refocusing the saved row does not call OpenFile and its save prompt.
      Try
         RemoveHandler LayoutViewThumbs.FocusedRowChanged, AddressOf LayoutViewThumbs_FocusedRowChanged
         PopulateAnnotationThumbnailViewer()
         Dim rowHandle As Integer = FindRowHandleForFile(_currentFile)
         If rowHandle <> Integer.MinValue Then
            LayoutViewThumbs.FocusedRowHandle = rowHandle
            LayoutViewThumbs.FocusedColumn = colImage
         End If
         AddHandler LayoutViewThumbs.FocusedRowChanged, AddressOf LayoutViewThumbs_FocusedRowChanged
      Catch ex As Exception
         XtraMessageBox.Show(ex.Message, "Error loading file", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

   End Sub

   'SAVE AS
   Private Sub btnSaveAs_Click(
      sender As System.Object,
      e As System.EventArgs) _
   Handles btnSaveAs.Click

      If IsNothing(pageImageViewer.Image) Then
         Exit Sub
      End If

      Try
         ' Writes the merged image straight to the chosen path, using an encoder picked from that
         ' path's extension. _currentFile and the thumbnail list are left as they were, so a later
         ' Save still writes to the original file.
         Me.pageImageViewer.Annotations.MergeImageWithAnnotations(0)
         Imaging.Codecs.CodecsFileFilters.SetFiltersWithAnnotations(saveFileDialog1, False)
         If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim fileName As String = saveFileDialog1.FileName
            Me.pageImageViewer.Image.Save(fileName, AvailableEncoders.CreateEncoder(fileName))
         End If
      Catch ex As Exception
         XtraMessageBox.Show(ex.Message, "Error saving file", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Sub

   'PRINT
   Private Sub btnPrint_Click(
             sender As Object,
             e As System.EventArgs) _
   Handles btnPrint.Click
      PrintPreviewDialog1.ShowDialog()
   End Sub

#End Region

   Private Sub LayoutViewThumbs_FocusedRowChanged(
      sender As Object,
      e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) _
   Handles LayoutViewThumbs.FocusedRowChanged
      LoadImage()
   End Sub

   ''' <summary>
   ''' Opens the file whose full path sits in the focused row's colFullName cell. Does nothing when
   ''' the list is empty.
   ''' </summary>
   Private Sub LoadImage()
      If _il.Count = 0 Then
         Exit Sub
      End If
      Dim selectedImage As String = CStr(CType(LayoutViewThumbs, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellValue(colFullName))
      OpenFile(selectedImage)
   End Sub

   ''' <summary>
   ''' When the open image has changes or any annotations, the user is asked to save. Yes saves as
   ''' btnSave does and refocuses the grid on the newly selected file with the handler detached. No
   ''' discards the changes. Cancel returns and leaves the current image open.
   ''' </summary>
   Private Sub OpenFile(selectedImage As String)

      If Not IsNothing(pageImageViewer.Image) Then
         If pageImageViewer.Image.IsChanged OrElse
            pageImageViewer.Annotations.GetAnnotations(pageImageViewer.Image).Count > 0 Then

            Dim DlgRes As DialogResult = XtraMessageBox.Show("Save changes?", "Image changed", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Select Case DlgRes
               Case System.Windows.Forms.DialogResult.Yes
                  pageImageViewer.Annotations.MergeImageWithAnnotations(0)
                  Dim tempFile As String = My.Computer.FileSystem.GetTempFileName
                  pageImageViewer.Image.Save(tempFile, AvailableEncoders.CreateEncoder(_currentFile))
                  My.Computer.FileSystem.CopyFile(tempFile, _currentFile, True)
                  My.Computer.FileSystem.DeleteFile(tempFile)
                  RemoveHandler LayoutViewThumbs.FocusedRowChanged, AddressOf LayoutViewThumbs_FocusedRowChanged
                  PopulateAnnotationThumbnailViewer()
                  Dim rowHandle As Integer = FindRowHandleForFile(selectedImage)
                  If rowHandle <> Integer.MinValue Then
                     LayoutViewThumbs.FocusedRowHandle = rowHandle
                     LayoutViewThumbs.FocusedColumn = colImage
                  End If
                  AddHandler LayoutViewThumbs.FocusedRowChanged, AddressOf LayoutViewThumbs_FocusedRowChanged
               Case System.Windows.Forms.DialogResult.No
               Case Else
                  Exit Sub
            End Select

         End If

      End If

      ' The selected file is copied to a fresh temp file that the viewer opens. The previous temp
      ' copy is deleted only after the viewer's images are disposed, since until then the viewer
      ' may still hold it.
      _currentFile = selectedImage

      'Duplicate to temp
      Dim previousWorkingFile As String = _workingFile
      _workingFile = My.Computer.FileSystem.GetTempFileName

      My.Computer.FileSystem.CopyFile(_currentFile, _workingFile, True)

      If Not IsNothing(pageImageViewer.Image) Then
         pageImageViewer.Images.ClearAndDisposeItems()
      End If
      If Not String.IsNullOrEmpty(previousWorkingFile) Then
         File.Delete(previousWorkingFile)
      End If
      _workingImage = New VintasoftImage(_workingFile)
      pageImageViewer.Image = _workingImage

   End Sub

   ''' <summary>
   ''' Walks the grid rows and compares each colFullName cell to the path with exact, case-sensitive
   ''' equality. Returns the index of the first match, or Integer.MinValue when no row matches.
   ''' </summary>
   Private Function FindRowHandleForFile(
      currentFileName As String) As Integer
      Dim i As Integer
      Dim RowHandle As Integer = Integer.MinValue
      For i = 0 To LayoutViewThumbs.RowCount - 1
         If LayoutViewThumbs.GetRowCellValue(i, colFullName).Equals(currentFileName) Then
            Return i
         End If
      Next
      Return RowHandle
   End Function

   Private Sub imagePrintDocument1_PrintImage(
      sender As Object,
      e As Vintasoft.Imaging.Print.PrintImageEventArgs) _
   Handles imagePrintDocument1.PrintImage
      ' Hands the viewer's current image to the print document for each page it prints.
      e.Image = pageImageViewer.Image
   End Sub


End Class
