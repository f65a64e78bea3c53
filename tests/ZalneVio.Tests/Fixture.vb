Imports App = ZalneVio.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's parts the way it joins them itself: the shipped table read through
''' My.Settings.DefaultFile and CGPX8.FileName, and the main window through its default instance
''' with the table in the per-user folder that frmXl8_Load reads.
''' </summary>
Friend Module Fixture

    Public ReadOnly Settings As App.MySettings = App.MySettings.Default
    Private ReadOnly Folder As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)

    Public Function DataFile(name As String) As String
        Return Path.Combine(Folder, "data", name)
    End Function

    Public Function OutFile(name As String) As String
        Dim folder = Path.Combine(Path.GetTempPath(), "zalnevio-tests")
        Directory.CreateDirectory(folder)
        Dim target = Path.Combine(folder, name)
        If File.Exists(target) Then File.Delete(target)
        Return target
    End Function

    Public Function LoadTable() As CGPX8
        Settings.DefaultFile = Path.Combine(Folder, "Default.txt")
        Dim table As New CGPX8
        Dim log As String = ""
        Assert.Equal(CGPX8.Status.OK, table.ReadXlateFile(table.FileName, log))
        table.load_Low()
        Return table
    End Function

    Public Function ReadFile(table As CGPX8, name As String) As GPXdata
        Dim data As New GPXdata
        Dim log As String = ""
        Assert.Equal(CGPX8.Status.OK, table.readGPX(data, DataFile(name), log))
        Return data
    End Function

    ''' <summary>Opens a fresh main window, as the program's start does.</summary>
    Public Function StartMain() As frmXl8
        App.MyProject.Forms.frmXl8 = Nothing
        App.MyProject.Forms.MergeWpt = Nothing
        App.MyProject.Forms.MergeWRT = Nothing
        App.MyProject.Forms.ValidateSet = Nothing
        File.Copy(Path.Combine(Folder, "Default.txt"),
                  Path.Combine(Application.UserAppDataPath, "Default.txt"), True)
        Dim main = App.MyProject.Forms.frmXl8
        main.Show()
        Return main
    End Function

    ''' <summary>File > Open (Input File) of a test data file in the main window.</summary>
    Public Function OpenInMain(name As String, ParamArray answers As Object()) As frmXl8
        Dim main = StartMain()
        Using New DialogAnswers(New Object() {DataFile(name)}.Concat(answers).ToArray())
            main.btnInFile.PerformClick()
        End Using
        Return main
    End Function

    ''' <summary>Opens a test data file in the main window and applies the translation to an Out Set.</summary>
    Public Function ApplyInMain(name As String, outSet As Integer) As frmXl8
        Dim main = OpenInMain(name)
        main.lbToSet.SelectedIndex = outSet
        main.btnApply.PerformClick()
        Return main
    End Function

    Public Function Column(list As ListView, index As Integer) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(index).Text).ToArray()
    End Function

    Public Function Names(items As Collection) As String()
        Return items.Cast(Of Object).Select(Function(i) CStr(i.Name)).ToArray()
    End Function
End Module
