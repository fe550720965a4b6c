Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class ConverterTests

    <Fact>
    Sub StartShowsTheWindowWithResourcesAndDefaultSettings()
        Dim Result As String() = ProgramRun.Run(NewFolder(), {}, AddressOf Look)
        Assert.Equal("JPG to DOC Converter v1.0; Spalten 2; DPI 300; Bilder True True; Drop True", Result(1))
        Assert.Equal("", Result(0))
    End Sub

    <Fact>
    Sub SettingsComeBackAtTheNextStart()
        Dim Home As String = NewFolder()
        ProgramRun.Run(Home, {}, AddressOf SetFourColumnsAnd150Dpi)
        Assert.Contains("Spalten 4; DPI 150;", ProgramRun.Run(Home, {}, AddressOf Look)(1))
    End Sub

    <Fact>
    Sub StartParametersAreConverted()
        Dim Folder As String = NewFolder()
        Dim Result As String() = ProgramRun.Run(NewFolder(), {Picture(Folder, "a.jpg", 800, 600), Picture(Folder, "b.jpg", 600, 900)}, AddressOf DropDuringImage2AndAfter, {Picture(Folder, "c.jpg", 800, 600)})
        ' The drop during the run is refused; the one after it makes a document of its own.
        Assert.Equal("a.jpg: 225.0 x 168.8 pt" & vbLf & "b.jpg: 225.0 x 337.6 pt" & vbLf & "c.jpg: 225.0 x 168.8 pt" & vbLf, Result(0).Replace(vbCr, ""))
        Assert.Contains("800 x 600 zu 945 x 709", Result(1))
        Assert.Contains("600 x 900 zu 945 x 1418", Result(1))
        Assert.Contains("2 von 2 Bilder erfolgreich eingefügt", Result(1))
        Assert.Contains("0 Fehler", Result(1))
        Assert.DoesNotContain("Rot", Result(1))
        Assert.False(File.Exists(Path.GetTempPath & "JPGtoDOCConverter\a.jpg"))
        Assert.False(File.Exists(Path.GetTempPath & "JPGtoDOCConverter\b.jpg"))
    End Sub

    <Fact>
    Sub BadFileIsCountedAndTheOthersGoIn()
        Dim Folder As String = NewFolder()
        Dim Bad As String = Path.Combine(Folder, "c.jpg")
        File.WriteAllText(Bad, "kein Bild")
        Dim Result As String() = ProgramRun.Run(NewFolder(), {Picture(Folder, "a.jpg", 800, 600), Bad, Picture(Folder, "b.jpg", 600, 900)}, AddressOf LogWhenDone)
        Assert.Equal("a.jpg: 225.0 x 168.8 pt" & vbLf & "b.jpg: 225.0 x 337.6 pt" & vbLf, Result(0).Replace(vbCr, ""))
        Assert.Contains("!!! FEHLER beim Ändern der Auflösung", Result(1))
        Assert.Contains("2 von 3 Bilder erfolgreich eingefügt", Result(1))
        Assert.Contains("1 Fehler", Result(1))
        Assert.Contains("Rot", Result(1))
    End Sub

    <Fact>
    Sub DroppedFilesAreConvertedWithTheCurrentSettings()
        Dim Folder As String = NewFolder()
        Dim Result As String() = ProgramRun.Run(NewFolder(), {}, AddressOf DropOnThreeColumns, {Picture(Folder, "a.jpg", 800, 600)})
        Assert.Equal("a.jpg: 150.0 x 112.4 pt" & vbLf, Result(0).Replace(vbCr, ""))
        Assert.StartsWith("Copy; gesperrt True; danach frei True", Result(1))
        Assert.Contains("800 x 600 zu 630 x 472", Result(1))
        Assert.Contains("1 von 1 Bild erfolgreich eingefügt", Result(1))
    End Sub

    <Fact>
    Sub ClosingDuringAConversionStopsAfterTheCurrentImage()
        Dim Folder As String = NewFolder()
        Dim Files As String() = Enumerable.Range(1, 4).Select(Function(i) Picture(Folder, i & ".jpg", 800, 600)).ToArray
        Dim Result As String() = ProgramRun.Run(NewFolder(), Files, AddressOf CloseDuringImage2)
        Assert.Equal("1.jpg: 225.0 x 168.8 pt" & vbLf & "2.jpg: 225.0 x 168.8 pt" & vbLf, Result(0).Replace(vbCr, ""))
        Assert.Contains("2 von 4 Bilder erfolgreich eingefügt", Result(1))
        Assert.DoesNotContain("Bild 3 von 4", Result(1))
    End Sub

    ' What the tests watch, run on the window's thread in the program's domain.

    Private Shared Function Look(Window As Form, Dropped As String()) As String
        Dim Icon As PictureBox = Window.Controls("PictureBox_Icon")
        Dim Logo As PictureBox = Window.Controls("PictureBox_IngenieurbüroPrivetiaEllelor")
        Return Window.Text & "; Spalten " & Value(Window, "Columns") & "; DPI " & Value(Window, "Resolution") &
            "; Bilder " & (Icon.Image IsNot Nothing) & " " & (Logo.Image IsNot Nothing) & "; Drop " & Icon.AllowDrop
    End Function

    Private Shared Function SetFourColumnsAnd150Dpi(Window As Form, Dropped As String()) As String
        CType(Window.Controls("NumericUpDown_Columns"), NumericUpDown).Value = 4
        CType(Window.Controls("NumericUpDown_Resolution"), NumericUpDown).Value = 150
        Return ""
    End Function

    ' Waits for the end report, then gives the log, with "Rot" when its background turned red.
    Private Shared Function LogWhenDone(Window As Form, Dropped As String()) As String
        Dim Log As Control = Window.Controls("TextBox_Log")
        If Not Log.Text.Contains(" Fehler") Then Return Nothing
        Return Log.Text & If(Log.BackColor = Drawing.Color.FromArgb(255, 128, 128), "Rot", "")
    End Function

    ' Sets 3 columns, then drops the files onto the icon picture.
    Private Shared Function DropOnThreeColumns(Window As Form, Dropped As String()) As String
        Dim Log As Control = Window.Controls("TextBox_Log")
        Dim Locked As Boolean = True
        AddHandler Log.TextChanged, Sub() Locked = Locked And Not Window.Enabled
        CType(Window.Controls("NumericUpDown_Columns"), NumericUpDown).Value = 3
        Dim Drag As DragEventArgs = Drop(Window, Dropped)
        Return Drag.Effect.ToString & "; gesperrt " & Locked & "; danach frei " & Window.Enabled & vbLf & Log.Text
    End Function

    ' Delivers a drag of the files onto the icon picture as WinForms does: only while it takes drops.
    Private Shared Function Drop(Window As Form, Files As String()) As DragEventArgs
        Dim Drag As New DragEventArgs(New DataObject(DataFormats.FileDrop, Files), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        If Not Window.Controls("PictureBox_Icon").AllowDrop Then Return Drag
        For Each Handler As String In {"OnDragEnter", "OnDragDrop"}
            GetType(Control).GetMethod(Handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Window.Controls("PictureBox_Icon"), {Drag})
        Next
        Return Drag
    End Function

    ' The log of the program's window: the window no longer holds it once it is closed. Each run has
    ' a domain, and so this field, of its own.
    Private Shared ProgramLog As Control

    ' On the first call, keeps the window's log and has Action sent to the window, as a user's step
    ' would be, whenever the log ends with Line.
    Private Shared Sub WhenLogEndsWith(Window As Form, Line As String, Action As MethodInvoker)
        If ProgramLog IsNot Nothing Then Return
        ProgramLog = Window.Controls("TextBox_Log")
        AddHandler ProgramLog.TextChanged,
            Sub()
                If ProgramLog.Text.TrimEnd.EndsWith(Line) Then Window.BeginInvoke(Action)
            End Sub
    End Sub

    ' Closes the window, as a user would, once image 2 of 4 is under way, and gives the log at the
    ' end report.
    Private Shared Function CloseDuringImage2(Window As Form, Dropped As String()) As String
        WhenLogEndsWith(Window, "Bild 2 von 4", AddressOf Window.Close)
        Return If(ProgramLog.Text.Contains(" Fehler"), ProgramLog.Text, Nothing)
    End Function

    ' The log at the end report of the run of start parameters.
    Private Shared Report As String

    ' Drops the files on the icon picture once image 2 of 2 is under way, and after the end report
    ' again until they are taken; gives the log at that report.
    Private Shared Function DropDuringImage2AndAfter(Window As Form, Dropped As String()) As String
        WhenLogEndsWith(Window, "Bild 2 von 2", Sub() Drop(Window, Dropped))
        If Report Is Nothing Then
            Report = LogWhenDone(Window, Dropped)
            Return Nothing
        End If
        Return If(Drop(Window, Dropped).Effect = DragDropEffects.Copy, Report, Nothing)
    End Function

    Private Shared Function Value(Window As Form, Field As String) As Decimal
        Return CType(Window.Controls("NumericUpDown_" & Field), NumericUpDown).Value
    End Function

    Private Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath, Path.GetRandomFileName)).FullName
    End Function

    Private Shared Function Picture(Folder As String, Name As String, Width As Integer, Height As Integer) As String
        Dim FilePath As String = Path.Combine(Folder, Name)
        Using Image As New Drawing.Bitmap(Width, Height)
            Image.Save(FilePath, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Return FilePath
    End Function

End Class
