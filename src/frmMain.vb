' Loads the non-empty lines of a text file into lstBefore, copies each distinct line into lstAfter
' in first-seen order, and writes lstAfter out to a text file. Loading, processing and saving each
' run on a background thread. The buttons are switched off when a task starts and back on by that
' worker's final Invoke, so a new task cannot start while one is running. Clear and a double-click
' on the second count label empty the lists.
Imports System.Windows.Forms
Imports System.IO
Imports System.Threading

Public Class frmMain

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim Thr As New Thread(AddressOf LoadFile)
        Thr.IsBackground = True
        Dim OFD As New OpenFileDialog
        OFD.Filter = "*.txt|*.txt"
        OFD.ShowDialog()
        ' Cancelling the dialog leaves FileName empty, so the handler returns before the buttons
        ' are toggled and the thread is never started.
        If OFD.FileName = "" Then
            Exit Sub
        End If
        ' The buttons are disabled here on the UI thread, and the last Invoke in LoadFile enables
        ' them again.
        DEnableControls()
        btnLoad.Text = "加载中..."
        Thr.Start(OFD.FileName)
    End Sub

    Private Sub LoadFile(ByVal Filename As String)
        Try
            Using SR As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(Filename)
                Dim LineTxt As String = String.Empty
                While Not SR.EndOfStream()
                    LineTxt = SR.ReadLine
                    ' Blank lines are skipped, so a file with "a", "", "b" gives two items.
                    If Not LineTxt = "" Then
                        ' Invoke waits until the add has run, so the lambda adds the current value
                        ' of LineTxt before the next ReadLine replaces it.
                        Me.Invoke(Sub() lstBefore.Items.Add(LineTxt))
                    End If
                End While
            End Using
        Catch ex As Exception
            Me.Invoke(Sub() MsgBox(ex.Message))
        End Try
        ' This runs after the Try/Catch, so the buttons and caption come back even when opening or
        ' reading the file fails.
        Me.Invoke(Sub()
                      DEnableControls()
                      btnLoad.Text = "加载"
                      lblLines1.Text = "行数：" & lstBefore.Items.Count
                  End Sub)
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' LoadFile, Process and Save run on background threads and change controls only through
        ' Invoke, so the cross-thread check is switched on for the whole form.
        Control.CheckForIllegalCrossThreadCalls = True
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        lstBefore.Items.Clear()
        lstAfter.Items.Clear()
        lblLines1.Text = "行数：0"
        lblLines2.Text = "行数：0"
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Dim Thr As New Thread(AddressOf Process)
        Thr.IsBackground = True
        btnProcess.Text = "处理中"
        DEnableControls()
        Thr.Start()
    End Sub

    Private Sub Process()
        Me.Invoke(Sub()
                      ' One step per source line, so Value reaches Maximum exactly when the loop
                      ' ends.
                      prog.Maximum = lstBefore.Items.Count
                      prog.Value = 0
                  End Sub)
        Dim Repeated As Boolean = False
        ' Each source line is compared with every line already in lstAfter. For a, b, a the result
        ' is a, b and the label shows 2. lstAfter is not emptied first, so a second run adds no
        ' copies of lines it already holds.
        For BeforeCount As Integer = 0 To lstBefore.Items.Count - 1
            Repeated = False
            For AfterCount As Integer = 0 To lstAfter.Items.Count - 1
                If lstAfter.Items(AfterCount) = lstBefore.Items(BeforeCount) Then
                    ' The line is already in lstAfter, so only the first copy of each line is kept.
                    Repeated = True
                    Exit For
                End If
            Next
            If Repeated = False Then
                Me.Invoke(Sub() lstAfter.Items.Add(lstBefore.Items(BeforeCount)))
            End If
            Me.Invoke(Sub()
                          prog.Value += 1
                          lblLines2.Text = "行数：" & lstAfter.Items.Count
                      End Sub)
        Next
        Me.Invoke(Sub()
                      btnProcess.Text = "处理"
                      DEnableControls()
                  End Sub)
    End Sub

    Private Sub lblLines2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLines2.DoubleClick
        ' While the buttons are off a worker is using lstAfter, so the double-click leaves it alone.
        If btnClear.Enabled Then lstAfter.Items.Clear()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim Thr As New Thread(AddressOf Save)
        Thr.IsBackground = True
        Dim SFD As New SaveFileDialog
        SFD.Filter = "*.txt|*.txt"
        SFD.ShowDialog()
        ' Unlike loading, the buttons are disabled inside Save's first Invoke, not here.
        If SFD.FileName = "" Then
            Exit Sub
        End If
        Thr.Start(SFD.FileName)
    End Sub

    Private Sub Save(ByVal Filename As String)
        Me.Invoke(Sub()
                      DEnableControls()
                      btnSave.Text = "保存中..."
                  End Sub)
        Try
            ' False overwrites any existing file instead of appending to it.
            Using SW As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Filename, False)
                For i As Integer = 0 To lstAfter.Items.Count - 1
                    SW.WriteLine(lstAfter.Items(i))
                Next
                SW.Flush()
            End Using
        Catch ex As Exception
            Me.Invoke(Sub() MsgBox(ex.Message))
        End Try
        Me.Invoke(Sub()
                      DEnableControls()
                      btnSave.Text = "保存"
                  End Sub)
    End Sub

    ''' <summary>
    ''' Each button is flipped rather than set, so calls must come in pairs: one to disable and one
    ''' to restore.
    ''' </summary>
    Private Sub DEnableControls()
        btnClear.Enabled = Not btnClear.Enabled
        btnLoad.Enabled = Not btnLoad.Enabled
        btnProcess.Enabled = Not btnProcess.Enabled
        btnSave.Enabled = Not btnSave.Enabled
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim SS As New SplashScreen
        SS.BackColor = Color.White
        SS.TransparencyKey = Nothing
        SS.btnOK.Visible = True
        SS.ShowDialog()
    End Sub
End Class
