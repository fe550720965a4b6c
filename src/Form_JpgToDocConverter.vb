Public Class Form_JpgToDocConverter

    Public Delegate Sub CreateDocFromJpgs_Delegate(JpgFiles() As String)

    Private Cancel As Boolean = False
    Private WordApp As Microsoft.Office.Interop.Word.Application = Nothing
    Private LogString As New Text.StringBuilder
    Private LogDefaultBackColor As Color = Color.Black

    Private Sub Form_JpgToDocConverter_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Drop of image files can start
        PictureBox_Icon.AllowDrop = True
        ' Handle start parameters (JPG file pathes to convert in DOC)
        If My.Application.CommandLineArgs.Count > 0 Then
            Dim JpgFiles() As String = My.Application.CommandLineArgs.ToArray
            ' BeginInvoke defers the run until Load has finished, so the window is shown before
            ' the long conversion starts. The array is wrapped in an Object array so it arrives as
            ' the single JpgFiles argument.
            ' No drop is taken until this run has finished; the window stays enabled, so closing it
            ' still cancels the run.
            PictureBox_Icon.AllowDrop = False
            Me.BeginInvoke(New CreateDocFromJpgs_Delegate(AddressOf CreateDocFromJpgs), New Object() {JpgFiles})
        End If
    End Sub

    Private Sub Form_JpgToDocConverter_Closing(sender As Object, e As EventArgs) Handles Me.Closing
        ' Read by the conversion loop after each image. It can only fire mid-run because AddLog
        ' calls DoEvents.
        Cancel = True
    End Sub

    Private Sub PictureBox_Icon_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox_Icon.DragEnter
        'Kontrollieren, ob die ziehbaren Daten Dateien sind...
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'Zeige einen ziehbaren "Copy"-Cursor
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Disabling the form blocks a second drop while this one is processed. CreateDocFromJpgs
    ''' enables it again.
    ''' </summary>
    Private Sub PictureBox_Icon_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox_Icon.DragDrop
        ' Disable form
        Me.Enabled = False
        ' Drop JPG files
        Dim JpgFiles() As String = e.Data.GetData(DataFormats.FileDrop)
        ' Create doc file and insert pictures
        CreateDocFromJpgs(JpgFiles)
    End Sub

    ''' <summary>
    ''' Word stays hidden until every file has been handled, then it is shown with the document. An
    ''' empty list inserts nothing and reports 0 of 0.
    ''' </summary>
    Private Sub CreateDocFromJpgs(JpgFiles() As String)

        ' Log
        ResetLog()
        AddLog("Skript starten ...")

        ' Log
        AddLog("Drag and Drop von " & JpgFiles.Count & " Datei" & If(JpgFiles.Count > 1, "en", ""))

        ' Get settings
        Dim ColumnsCount As Integer = NumericUpDown_Columns.Value ' How many columns do we want?
        Dim Resolution As Double = NumericUpDown_Resolution.Value ' What resolution you prefer? This will be realized by color depth and point size of courier new font.

        ' Log
        AddLog("Einstellungen: " & ColumnsCount & " Spalte" & If(ColumnsCount > 1, "n", "") & " " & Resolution & " DPI")

        ' Calculate
        Dim PixelPerCM As Double = Resolution / 2.54 ' pixel per inch (2.54 centimetres)
        ' The pixels that fit in 16 cm. At 300 DPI that is 300 / 2.54 * 16 ≈ 1889.76 px.
        Dim LineWidthInPixels As Double = PixelPerCM * 16 ' 16 cm max width of Word textbox

        ' Log
        AddLog("Word-Anwendung starten ...")

        ' Start Word
        WordApp = New Microsoft.Office.Interop.Word.Application

        ' Log
        AddLog("Neues Dokument erstellen ...")

        ' Create new document
        Dim WordDocs As Microsoft.Office.Interop.Word.Documents = WordApp.Documents
        Dim WordDoc As Microsoft.Office.Interop.Word.Document

        ' Add document
        WordDoc = WordDocs.Add

        ' Make Word not visible
        WordApp.Visible = False

        ' Loop through all files
        Dim FileCount As Integer = 0
        For i As Integer = 0 To JpgFiles.Count - 1

            ' Set success flag
            Dim Success As Boolean = True

            ' Log
            AddLog("")
            AddLog("Bild " & i + 1 & " von " & JpgFiles.Count)

            ' Get current image file path
            Dim InputFilePath As String = JpgFiles(i)

            ' Log
            AddLog("Pfad: " & InputFilePath)

            ' Get file name only
            Dim InputFileName As String = ""
            Try
                ' GetFileName throws for paths with invalid characters. That file is then skipped
                ' and counts as an error.
                InputFileName = IO.Path.GetFileName(InputFilePath)
            Catch ex As Exception
                ' Log
                AddLog("!!! FEHLER beim ermitteln des Dateinamens", True)
                AddLog(ex.ToString)
                ' Set success flag
                Success = False
                Continue For
            End Try

            ' Initialize file path for resized image
            Dim OutputFilePath As String = ""

            ' Declared here, so that the Catch can release them if a step fails
            Dim JpgImage As Image = Nothing
            Dim ResizedImage As Image = Nothing
            Dim g As Graphics = Nothing

            Try

                ' Log
                AddLog("Bild-Datei laden ...")

                ' Load original JPG file
                JpgImage = Image.FromFile(InputFilePath)

                ' Calculate image size
                Dim ImageWidth As Integer = LineWidthInPixels / ColumnsCount
                ' The same ratio is applied to width and height to keep the aspect ratio. Example:
                ' 300 DPI and 2 columns give an ImageWidth of 945, so a 4000 x 3000 image becomes
                ' 945 x 709.
                Dim ResizeRatio As Double = ImageWidth / JpgImage.Width
                Dim ResizedImageWidth As Integer = ResizeRatio * JpgImage.Width
                Dim ResizedImageHeight As Integer = ResizeRatio * JpgImage.Height

                ' Log
                AddLog("Auflösung von " & JpgImage.Width & " x " & JpgImage.Height & " zu " & ResizedImageWidth & " x " & ResizedImageHeight & " ändern ... ")

                ' Resize image width
                ResizedImage = New Bitmap(ResizedImageWidth, ResizedImageHeight)
                g = Graphics.FromImage(ResizedImage)
                g.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                g.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.HighQuality
                g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
                ' Use an appropriate technique depending on whether it's an enlargement or a reduction.
                If ResizedImage.Width > JpgImage.Width Then
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
                End If
                g.DrawImage(JpgImage, 0, 0, ResizedImageWidth, ResizedImageHeight)

                ' Clean up the objects in reverse order
                DestroyObjects(New Object() {g, JpgImage})

                ' Log
                AddLog("Bild-Datei in das temporäre Verzeichnis speichern ...")

                ' Get output file path
                Dim TempDir As String = IO.Path.GetTempPath & My.Application.Info.AssemblyName & "\"

                ' Create directory if not exist
                IO.Directory.CreateDirectory(TempDir)

                ' Delete resized JPG file
                If IO.File.Exists(OutputFilePath) Then
                    IO.File.Delete(OutputFilePath)
                End If

                ' Combine directory and file name
                OutputFilePath = TempDir & InputFileName

                ' Set compression level and save resized JPG to file
                Dim jpgEncoder As Imaging.ImageCodecInfo = (From x In Imaging.ImageCodecInfo.GetImageDecoders Where x.FormatID = Imaging.ImageFormat.Jpeg.Guid).FirstOrDefault
                Dim myEncoderParameters As New Imaging.EncoderParameters(1)
                myEncoderParameters.Param(0) = New Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 80) ' 1 worst -> 100 best
                ResizedImage.Save(OutputFilePath, jpgEncoder, myEncoderParameters)

                ' Clean up the objects in reverse order
                DestroyObject(ResizedImage)

            Catch ex As Exception
                ' Release what was made, so that the original file is not kept locked
                DestroyObjects(New Object() {g, ResizedImage, JpgImage})
                ' Log
                AddLog("!!! FEHLER beim Ändern der Auflösung", True)
                AddLog(ex.ToString)
                ' Set success flag
                Success = False
                Continue For
            End Try

            ' Insert Image in Doc
            Try

                ' Log
                AddLog("Bild in Word einfügen ...")

                ' Insert image in Word doc
                Dim pic As Microsoft.Office.Interop.Word.InlineShape = WordDoc.Range(WordDoc.Content.End - 1, WordDoc.Content.End - 1).InlineShapes.AddPicture(OutputFilePath, Type.Missing, Type.Missing, Type.Missing)

                ' Log
                AddLog("Bildgröße in Word anpassen ...")

                ' Set Word image size
                Dim Width As Double = 450
                ' Word sizes are in points and are set apart from the pixel resize. 450 pt is
                ' split by the column count (2 columns give 225 pt), and the height follows from
                ' the original ratio.
                Dim Ratio As Double = pic.Width / pic.Height
                pic.Width = Width / ColumnsCount
                pic.Height = pic.Width / Ratio

                ' Set insert position to end of document and remove selection
                WordDoc.Range(WordDoc.Content.End - 1, WordDoc.Content.End - 1).Select()

            Catch ex As Exception
                ' Log
                AddLog("!!! FEHLER beim Einfügen der Bild-Datei in Word", True)
                AddLog(ex.ToString)
                ' Set success flag
                Success = False
                Continue For
            End Try

            ' Log
            AddLog("Bild-Datei wieder aus dem temporären Verzeichnis löschen ...")

            ' Delete temporary file
            Try
                ' AddPicture is called without LinkToFile, so the document keeps its own copy and
                ' the temp file can go.
                IO.File.Delete(OutputFilePath)
            Catch ex As Exception
                ' Log
                AddLog("!!! FEHLER löschen der temporären Bild-Datei aus dem temporären Verzeichnis", True)
                AddLog(ex.ToString)
                ' Set success flag
                Success = False
                Continue For
            End Try

            ' Increase file count
            If Success Then FileCount += 1

            ' Break?
            If Cancel Then
                Exit For
            End If

        Next

        ' Log
        AddLog("")
        AddLog("Ergebnisbericht:")
        AddLog(FileCount & " von " & JpgFiles.Count & " Bild" & If(JpgFiles.Count > 1, "er", "") & " erfolgreich eingefügt")
        ' Files not reached after a cancel also count as errors here.
        AddLog(JpgFiles.Count - FileCount & " Fehler")

        ' Show Word document
        WordApp.Visible = True

        ' Get Word window
        WordApp.ShowMe()

        ' Get this application back to foreground because of showing Word
        Me.BringToFront()

        ' Enable form and drop
        Me.Enabled = True
        PictureBox_Icon.AllowDrop = True

    End Sub

    Private Sub AddLog(LogStr As String, Optional ErrorOccurred As Boolean = False)

        ' Add log entries
        LogString.AppendLine(LogStr)
        TextBox_Log.Text = LogString.ToString

        ' Scroll down
        TextBox_Log.SelectionStart = TextBox_Log.Text.Length
        TextBox_Log.ScrollToCaret()

        ' Set background color to red if error occurred
        If ErrorOccurred Then
            ' Stays red until the next ResetLog, so any error in a run stays visible.
            TextBox_Log.BackColor = Color.FromArgb(255, 128, 128)
        End If

        ' Update UI
        Application.DoEvents()

    End Sub

    Private Sub ResetLog()

        ' Clear log string
        LogString.Clear()

        ' Get log default background color
        If LogDefaultBackColor = Color.Black Then
            LogDefaultBackColor = TextBox_Log.BackColor
        End If

        ' Reset log background color
        TextBox_Log.BackColor = LogDefaultBackColor

        ' Set initial log
        AddLog("Warte auf Bild-Dateien ...")

    End Sub

    ''' <summary>
    ''' Arrays are only released, IDisposable objects are disposed through a late-bound call, and a
    ''' full collection follows every call.
    ''' </summary>
    Public Sub DestroyObject(ByRef ObjectToDestroy As Object)

        ' Destroy object
        If TypeOf (ObjectToDestroy) Is Array Then ObjectToDestroy = Nothing
        If TypeOf (ObjectToDestroy) Is IDisposable Then ObjectToDestroy.Dispose()
        ObjectToDestroy = Nothing

        ' Call to garbage collection
        ForceGarbageCollection()

    End Sub

    Public Sub DestroyObjects(ByRef ObjectsToDestroy() As Object)

        ' Destroy all passed objects
        For Each ObjectToDestroy As Object In ObjectsToDestroy
            ' ByRef clears only the loop variable. The caller's array still holds its references.
            DestroyObject(ObjectToDestroy)
        Next

    End Sub

    Public Sub ForceGarbageCollection()

        ' Force a garbage collection to occur
        Dim start0 As Integer = GC.CollectionCount(0)
        Dim start1 As Integer = GC.CollectionCount(1)
        Dim start2 As Integer = GC.CollectionCount(2)
        ' Loops until every generation's counter has moved, that is, until at least one collection
        ' of each generation has run since the start.
        Do _
            While (start0 = GC.CollectionCount(0) Or start1 = GC.CollectionCount(1) Or start2 = GC.CollectionCount(2))

            GC.Collect()
            System.Threading.Thread.Sleep(1)

        Loop

    End Sub

    Private Sub PictureBox_IngenieurbüroPrivetiaEllelor_Click(sender As Object, e As EventArgs) Handles PictureBox_IngenieurbüroPrivetiaEllelor.Click, Label_IngenieurbüroPrivetiaEllelor.Click
        ' Open the homepage
        Process.Start("http://www.beispielbuero.example")
    End Sub

End Class
