''' <summary>
''' Drives frmMain through its real message loop and checks its labels, lists, dialogs and saved
''' file against a generated item table. Each test passes Run a queue of steps. Run starts the form
''' under Application.Run, and a Timer hands one step per tick to whichever modal dialog is open, or
''' otherwise to frmMain. Build makes both the table written at construction and the bytes expected
''' after a rename, so file checks are byte-exact. Every test ends by closing the window and
''' accepting the dialog that closing raises.
''' </summary>
Public Class FrmMainTests

    ''' <summary>
    ''' xunit builds a new instance for each test, so each test gets its own random temp folder and
    ''' table file.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly table As String = Path.Combine(folder, "items.dat")

    Public Sub New()
        File.WriteAllBytes(table, Build(Nothing))
    End Sub

    ' 514 records: two code bytes (the first record's are 0, 0) and a name, parted by a 0 byte.
    Private Shared Function Build(ByVal renamed As String) As Byte()
        Dim bytes As New List(Of Byte)
        For i = 0 To 513
            ' The 0 separator goes before every record but the first, so the file ends with the
            ' last name and has no trailing 0.
            If i > 0 Then bytes.Add(0)
            ' Codes are low byte first: record 300 gives 44 (300 Mod 256) then 1 (300 \ 256).
            bytes.Add(CByte(i Mod 256))
            bytes.Add(CByte(i \ 256))
            ' Only record 5 takes the renamed name, matching the index the rename tests select.
            bytes.AddRange(Text.Encoding.ASCII.GetBytes(If(i = 5 AndAlso renamed IsNot Nothing, renamed, "Objeto " & i)))
        Next
        Return bytes.ToArray()
    End Function

    ' Shows a new frmMain and plays each step, on a Timer tick, on the modal dialog then open, else on frmMain.
    Private Shared Sub Run(ByVal ParamArray steps() As Action(Of Form))
        Dim frm As New frmMain
        Dim pending As New Queue(Of Action(Of Form))(steps)
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 50}
        ' Mono's Timer does not tick again inside its own Tick, so a step that opens a dialog runs after it.
        AddHandler timer.Tick,
            Sub()
                ' A dialog that has just closed can still have its ShowDialog on the stack; frmMain waits until it returns.
                Dim insideDialog = New StackTrace().GetFrames().Any(Function(f) f.GetMethod()?.Name = "ShowDialog")
                ' After a failed step, ExitThread waits until no ShowDialog frame remains, so the
                ' loop is not stopped beneath a dialog's nested loop.
                If failure IsNot Nothing AndAlso Not insideDialog Then Application.ExitThread()
                If pending.Count = 0 Then Return
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                ' With no modal form open but ShowDialog still on the stack, a dialog is closing,
                ' so the step waits a tick rather than going to frmMain too early.
                If dialog Is Nothing AndAlso insideDialog Then Return
                Dim nextStep = pending.Dequeue()
                ' The dialog is captured at this tick, and the step is posted to frmMain's queue
                ' rather than run inside Tick.
                frm.BeginInvoke(
                    Sub()
                        Try
                            nextStep(If(dialog, frm))
                        Catch ex As Exception
                            failure = ex
                            ' Clearing the queue and closing the open dialog lets its ShowDialog
                            ' return, so a later tick can reach ExitThread.
                            pending.Clear()
                            dialog?.Close()
                        End Try
                    End Sub)
            End Sub
        timer.Start()
        Application.Run(frm)
        timer.Dispose()
        ' The step's exception is rethrown on the test thread once the loop ends, and Assert.Empty
        ' fails a test whose window closed before all its steps ran.
        If failure IsNot Nothing Then Throw failure
        Assert.Empty(pending)
    End Sub

    Private Shared Function Choose(ByVal file As String) As Action(Of Form)
        Return Sub(dialog)
                   ' The first DropDown-style combo box is taken as the file-name field, and its
                   ' accept button confirms the name.
                   dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   dialog.AcceptButton.PerformClick()
               End Sub
    End Function

    ' A control of frmMain by name, late bound as Object.
    Private Shared Function Named(ByVal frm As Form, ByVal name As String) As Object
        ' Late binding lets steps read Text, Enabled or Items without casting to each control
        ' type.
        Return frm.Controls(name)
    End Function

    Private Shared ReadOnly Yes As Action(Of Form) = Sub(dialog) dialog.AcceptButton.PerformClick()
    Private Shared ReadOnly CloseWindow As Action(Of Form) = Sub(frm) frm.Close()

    <Fact>
    Public Sub StartAsksForAFileAndCancellingLeavesEditingDisabled()
        ' Showing frmMain opens the Open dialog before anything else, so the first step gets that
        ' dialog.
        Run(Sub(dialog)
                Assert.Equal("Open", dialog.Text)
                dialog.CancelButton.PerformClick()
            End Sub,
            Sub(frm)
                Assert.Equal("U6 Items Editor v1.0.0.0", Named(frm, "lblAppName").Text)
                Assert.Equal("Editor de objetos", Named(frm, "lblDescription").Text)
                Assert.Equal("Programado por obvatia", Named(frm, "lblCompany").Text)
                Assert.Equal("Copyright © obvatia", Named(frm, "lblCopyright").Text)
                For Each name In {"btnModify", "btnSave", "lbItemsList", "tbItemName"}
                    Assert.False(Named(frm, name).Enabled, name)
                Next
            End Sub, CloseWindow, Yes)
    End Sub

    <Fact>
    Public Sub LoadListsCodesAndNamesInStep()
        Run(Choose(table),
            Sub(frm)
                Dim codes = Named(frm, "lbIndexList").Items
                Dim names = Named(frm, "lbItemsList").Items
                Assert.Equal(514, codes.Count)
                Assert.Equal(514, names.Count)
                For i = 0 To 513
                    ' Each code shows as its two bytes in hex, low byte first, so record 300 shows
                    ' 2C01.
                    Assert.Equal((i Mod 256).ToString("X2") & (i \ 256).ToString("X2"), codes(i))
                    Assert.Equal("Objeto " & i, names(i))
                Next
                Assert.Equal("Objeto 0", Named(frm, "tbItemName").Text)
            End Sub, CloseWindow, Yes)
    End Sub

    <Fact>
    Public Sub SelectingAnItemShowsItsName()
        Run(Choose(table),
            Sub(frm)
                Named(frm, "lbItemsList").SelectedIndex = 300
                Assert.Equal("Objeto 300", Named(frm, "tbItemName").Text)
            End Sub, CloseWindow, Yes)
    End Sub

    <Fact>
    Public Sub ModifyRenamesTheItemButLeavesTheFile()
        Run(Choose(table),
            Sub(frm)
                Named(frm, "lbItemsList").SelectedIndex = 5
                Named(frm, "tbItemName").Text = "Espada"
                Named(frm, "btnModify").PerformClick()
                Assert.Equal("Espada", Named(frm, "lbItemsList").Items(5))
                ' Modify changes only the list in memory, so the file still matches
                ' Build(Nothing).
                Assert.Equal(Build(Nothing), File.ReadAllBytes(table))
            End Sub, CloseWindow, Yes)
    End Sub

    <Fact>
    Public Sub SaveWritesTheTableWithTheRename()
        Dim saved = Path.Combine(folder, "saved.dat")
        Run(Choose(table),
            Sub(frm)
                Named(frm, "lbItemsList").SelectedIndex = 5
                Named(frm, "tbItemName").Text = "Espada"
                Named(frm, "btnModify").PerformClick()
                Named(frm, "btnSave").PerformClick()
            End Sub,
            Choose(saved),
            Sub(message)
                Assert.Equal("Archivo guardado", message.Text)
                message.AcceptButton.PerformClick()
            End Sub, CloseWindow, Yes)
        ' This runs after the loop ends, and Build("Espada") differs from the original table only
        ' in record 5.
        Assert.Equal(Build("Espada"), File.ReadAllBytes(saved))
    End Sub

    <Fact>
    Public Sub ExitAsksFirstAndNoKeepsTheWindowOpen()
        Run(Choose(table),
            Sub(frm) Named(frm, "btnExit").PerformClick(),
            Sub(question)
                Assert.Equal("Salir", question.Text)
                ' Choosing No must leave frmMain open, which the next step checks before the usual
                ' close.
                question.Controls.OfType(Of Button)().First(Function(b) b.Text = "No").PerformClick()
            End Sub,
            Sub(frm) Assert.True(frm.Visible), CloseWindow, Yes)
    End Sub

End Class
