Imports System.IO
Imports System.Reflection
Imports System.Threading

' libgdiplus crashes when two threads lay out text at once, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens Form1 as the program does, in a folder of its own, and closes every window on Dispose.
''' </summary>
Friend Class Harness
    Implements IDisposable

    Public ReadOnly Form As New Form1
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Form.Show()
        Pump()
    End Sub

    Public Shared Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
            Thread.Sleep(10)
        Next
    End Sub

    Public Shared Function Open(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().SingleOrDefault()
    End Function

    ''' <summary>
    ''' Writes a PNG filled with one colour, or with another in its right half, and returns its path.
    ''' </summary>
    Public Function Picture(name As String, fill As Color, Optional width As Integer = 400, Optional height As Integer = 300, Optional right As Color? = Nothing) As String
        Dim file As String = Path.Combine(Folder, name)
        Using b As New Bitmap(width, height), g As Graphics = Graphics.FromImage(b)
            g.Clear(fill)
            If right.HasValue Then g.FillRectangle(New SolidBrush(right.Value), width \ 2, 0, width - width \ 2, height)
            b.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Puts the files into Form1's list as ButtonAdd does once its file dialog returns.
    ''' </summary>
    Public Sub Add(ParamArray files As String())
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        CType(GetType(Form1).GetField("ListOfFiles", flags).GetValue(Form), List(Of String)).AddRange(files)
        GetType(Form1).GetMethod("UpdateImageView", flags).Invoke(Form, Nothing)
    End Sub

    ''' <summary>
    ''' Sets a field of Form1 as its dialog does on OK.
    ''' </summary>
    Public Sub SetField(name As String, value As Object)
        GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Form, value)
    End Sub

    ''' <summary>
    ''' Clicks Convert with an "out" folder as the destination, waits for the run and returns the folder.
    ''' </summary>
    Public Function Convert() As String
        Dim out As String = Path.Combine(Folder, "out")
        Directory.CreateDirectory(out)
        Form.TextBoxDestinationFolder.Text = out
        Form.ButtonConvert.PerformClick()
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Form.BackgroundWorker1.IsBusy
        Return out
    End Function

    ''' <summary>
    ''' Adds one picture, converts it to Png and returns the output, read into memory.
    ''' </summary>
    Public Function ConvertOne(source As String) As Bitmap
        Add(source)
        Form.ComboBoxConvertFormat.SelectedItem = "Png"
        Return Load(Path.Combine(Convert(), Path.GetFileNameWithoutExtension(source) + ".png"))
    End Function

    Public Shared Function Load(file As String) As Bitmap
        Using i As Image = Image.FromFile(file)
            Return New Bitmap(i)
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot Form Then f.Close()
        Next
        Form.Close()
        Form.Dispose()
        Pump()
        Directory.Delete(Folder, True)
    End Sub
End Class
