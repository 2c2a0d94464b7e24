Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports <xmlns="http://schemas.microsoft.com/office/2006/01/customui">

Namespace Global.CustomComments
    ''' <summary>
    ''' The teacher's own comments. They are kept in a plain file in the user's application-data folder,
    ''' one a line as the label, a tab and the text, and offered on the ribbon in a dynamic menu whose
    ''' buttons carry the comment's index as their tag.
    ''' </summary>
    Public Class Comments
        Private ReadOnly FileName As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "TurabianComments3", "CustomComments.txt")
        Private ReadOnly Saved As New List(Of KeyValuePair(Of String, String))
        Private Ribbon As IRibbonUI

        Public Sub New()
            If File.Exists(FileName) Then
                For Each line In File.ReadAllLines(FileName)
                    Dim parts = line.Split({ControlChars.Tab}, 2)
                    If parts.Length = 2 Then Saved.Add(New KeyValuePair(Of String, String)(parts(0), parts(1)))
                Next
            End If
        End Sub

        Public Sub OnRibbonLoaded(ByVal ribbon As IRibbonUI)
            Me.Ribbon = ribbon
        End Sub

        Public Function RootMenuGetVisible(ByVal control As IRibbonControl) As Boolean
            Return Saved.Count > 0
        End Function

        Public Function RootMenuGetLabel(ByVal control As IRibbonControl) As String
            Return "Custom Comments"
        End Function

        Public Function RootMenuGetContent(ByVal control As IRibbonControl) As String
            Dim menu = <menu>
                           <%= From index In Enumerable.Range(0, Saved.Count)
                               Select <button id=<%= "CustomComment" & index %> tag=<%= index %> label=<%= Saved(index).Key %> onAction="InsertCustomComment"/> %>
                       </menu>
            Return menu.ToString()
        End Function

        Public Function RootMenuGetCommentText(ByVal control As IRibbonControl) As String
            Return Saved(CInt(control.Tag)).Value
        End Function

        ''' <summary>
        ''' Lets the teacher add, change and remove comments in a grid of labels and texts. OK saves the
        ''' file and has the ribbon build the menu again; Cancel changes nothing.
        ''' </summary>
        Public Sub EditComments(ByVal control As IRibbonControl)
            Using dialog As New Form With {.Text = "Custom Comments", .Width = 640, .Height = 400}
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill}
                grid.Columns.Add("Label", "Label")
                grid.Columns.Add("Text", "Text")
                grid.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                For Each comment In Saved
                    grid.Rows.Add(comment.Key, comment.Value)
                Next
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
                Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
                buttons.Controls.AddRange({cancel, ok})
                dialog.Controls.AddRange({grid, buttons})
                dialog.AcceptButton = ok
                dialog.CancelButton = cancel
                If dialog.ShowDialog() <> DialogResult.OK Then Return

                Saved.Clear()
                For Each row As DataGridViewRow In grid.Rows
                    If Not row.IsNewRow Then Saved.Add(New KeyValuePair(Of String, String)(CStr(row.Cells(0).Value), CStr(row.Cells(1).Value)))
                Next
                Directory.CreateDirectory(Path.GetDirectoryName(FileName))
                File.WriteAllLines(FileName, Saved.Select(Function(comment) comment.Key & ControlChars.Tab & comment.Value))
                Ribbon.Invalidate()
            End Using
        End Sub
    End Class
End Namespace
