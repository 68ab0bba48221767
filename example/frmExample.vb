Imports ZenvaVex.UserControl

''' <summary>
''' Example host of ZenvaVex.UserControl: the library's controls that the reminder program does not
''' use, on one form. Its button writes each control's value to standard output.
''' </summary>
Public Class frmExample
    Inherits Form

    ''' <summary>
    ''' uctTimeL1 starts at the current date and time and the two date pickers at today's date, set
    ''' through Value as each control is built; the counters and the two list panes are left as
    ''' constructed.
    ''' </summary>
    Private uctTimeL1 As New uctTimeL With {.Value = Now}
    Private uctDateS1 As New uctDateS With {.Value = Today}
    Private uctDateL1 As New uctDateL With {.Value = Today}
    Private uctMillion1 As New uctMillion
    Private uctBillion1 As New uctBillion
    Private uctListBox1 As New uctListBox
    Private uctCheckedListBox1 As New uctCheckedListBox
    ''' <summary>
    ''' WithEvents is what lets cmdWrite_Click attach through its Handles clause; without it the
    ''' button would show but write nothing.
    ''' </summary>
    Private WithEvents cmdWrite As New cctButton With {.Text = "値を出力", .Size = New Size(150, 40)}

    Public Sub New()
        ' One docked, scrolling FlowLayoutPanel holds every control in the order given and wraps
        ' them onto new rows, so nothing is placed by hand and a 1000-pixel-wide client area is
        ' enough.
        Dim pnlControls As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        pnlControls.Controls.AddRange(New Control() {uctTimeL1, uctDateS1, uctDateL1, uctMillion1, uctBillion1, uctListBox1, uctCheckedListBox1, cmdWrite})
        Me.Controls.Add(pnlControls)
        Me.ClientSize = New Size(1000, 400)
        Me.Text = "ZenvaVex.UserControl"
    End Sub

    Private Sub cmdWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdWrite.Click
        ' CheckedIndex holds one flag per row, so its length is the row count; each checked row is
        ' written as index:item, so a check on row index 11 of the default rows gives 11:12行目.
        Dim lstChecked As New List(Of String)
        For intIndex As Integer = 0 To uctCheckedListBox1.CheckedIndex.Length - 1
            If uctCheckedListBox1.CheckedIndex(intIndex) Then lstChecked.Add(intIndex & ":" & uctCheckedListBox1.CheckedItem(intIndex))
        Next
        ' These are .NET custom date patterns: HH is the 24-hour clock, so 1:05:09 PM prints as
        ' 13:05:09.
        Console.WriteLine("uctTimeL: " & Format(uctTimeL1.Value, "HH:mm:ss"))
        Console.WriteLine("uctDateS: " & Format(uctDateS1.Value, "yy/MM/dd"))
        Console.WriteLine("uctDateL: " & Format(uctDateL1.Value, "yyyy/MM/dd"))
        Console.WriteLine("uctMillion: " & uctMillion1.Value)
        Console.WriteLine("uctBillion: " & uctBillion1.Value)
        Console.WriteLine("uctListBox: " & uctListBox1.SelectedIndex & " " & uctListBox1.SelectedItem)
        Console.WriteLine("uctCheckedListBox: " & String.Join(", ", lstChecked))
    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread; Application.Run then shows
    ''' the form and pumps messages until it closes.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmExample)
    End Sub

End Class
