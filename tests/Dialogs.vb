Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows the way a user would: answers the modal boxes it opens and waits
''' for its timer.
''' </summary>
Friend Module Dialogs

    ''' <summary>
    ''' The registry key the program keeps its settings under, as My.Application.Info.Title gives it.
    ''' </summary>
    Public ReadOnly Property Title As String
        Get
            Return New ApplicationServices.AssemblyInfo(If(Assembly.GetEntryAssembly(), GetType(ZenvaVex.edtRegistryD).Assembly)).Title
        End Get
    End Property

    ''' <summary>
    ''' A new main window, shown as the program shows it.
    ''' </summary>
    Public Function OpenMessenger() As ZenvaVex.frmCarelessMessenger
        Dim frm As New ZenvaVex.frmCarelessMessenger
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Public Function Find(Of T As Control)(ByVal frm As Control, ByVal strName As String) As T
        Return DirectCast(frm.Controls.Find(strName, True)(0), T)
    End Function

    Public Function Menu(ByVal frm As Form, ByVal strName As String) As ToolStripMenuItem
        Return MenuIn(frm.MainMenuStrip.Items, strName)
    End Function

    Private Function MenuIn(ByVal colItems As ToolStripItemCollection, ByVal strName As String) As ToolStripMenuItem
        For Each itm As ToolStripMenuItem In colItems.OfType(Of ToolStripMenuItem)()
            If itm.Name = strName Then Return itm
            Dim itmFound As ToolStripMenuItem = MenuIn(itm.DropDownItems, strName)
            If itmFound IsNot Nothing Then Return itmFound
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The boxes seen so far by the Answer that is running.
    ''' </summary>
    Public Property Seen As List(Of String)

    ''' <summary>
    ''' Runs action and answers each modal box it opens with the next answer: a String is typed
    ''' into an input box and confirmed (Nothing cancels it), a DialogResult closes a message box,
    ''' an Action(Of Form) is run on the box. Returns "title|text" for each box.
    ''' </summary>
    Public Function Answer(ByVal action As Action, ByVal ParamArray answers() As Object) As List(Of String)
        Dim lstSeen As New List(Of String)
        Seen = lstSeen
        Dim pending As New Queue(Of Object)(answers)
        Dim handled As New HashSet(Of Form)
        Using tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick,
                Sub()
                    For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If frm.Modal AndAlso frm.Visible AndAlso handled.Add(frm) Then
                            lstSeen.Add(frm.Text & "|" & TextOf(frm))
                            Dim objAnswer As Object = If(pending.Count > 0, pending.Dequeue(), DialogResult.Cancel)
                            If TypeOf objAnswer Is Action(Of Form) Then
                                DirectCast(objAnswer, Action(Of Form))(frm)
                            ElseIf TypeOf objAnswer Is DialogResult Then
                                frm.DialogResult = DirectCast(objAnswer, DialogResult)
                            ElseIf objAnswer Is Nothing Then
                                frm.DialogResult = DialogResult.Cancel
                            Else
                                frm.Controls.OfType(Of TextBox).First().Text = CStr(objAnswer)
                                frm.DialogResult = DialogResult.OK
                            End If
                        End If
                    Next
                End Sub
            tmr.Start()
            action()
            Application.DoEvents()
        End Using
        Return lstSeen
    End Function

    ''' <summary>
    ''' A message box's text, or the texts of a form's labels.
    ''' </summary>
    Private Function TextOf(ByVal frm As Form) As String
        Dim fld As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If fld IsNot Nothing Then Return CStr(fld.GetValue(frm))
        Return String.Join(" ", frm.Controls.OfType(Of Label).Select(Function(lbl) lbl.Text))
    End Function

    ''' <summary>
    ''' Pumps the message loop until done gives True or seconds pass.
    ''' </summary>
    Public Function WaitFor(ByVal done As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim datLimit As Date = Now.AddSeconds(seconds)
        Do Until done()
            If Now > datLimit Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

End Module
