''' <summary>
''' Lets the user build a filter expression in a rich text box by picking column names, expression
''' keywords and operators from tool-strip drop-downs, each inserted at the caret as a colored RTF
''' run. The filter menu raises FilterJournalGrid with the box's plain text and the reset menu
''' raises FilterJournalGridReset, so the owner must subscribe to both to apply or clear the filter.
''' ViewCols has to be filled before the form loads, because Load copies it into the column
''' drop-down only once. Expressions can be saved to and loaded from .jf RTF files by dialog or by
''' drag and drop. The last text is kept in My.Settings, restored when the form is shown and written
''' back when it closes.
''' </summary>
Public Class frmFilter

    Public Event FilterJournalGrid(ByVal sender As Object, ByVal FilterText As String)
    Public Event FilterJournalGridReset(ByVal sender As Object)
    Private m_ViewCols As New List(Of String)

    ''' <summary>
    ''' The setter stores the caller's list reference, so the caller's later changes show up in
    ''' m_ViewCols, but they reach the drop-down only if made before Load.
    ''' </summary>
    Public Property ViewCols() As List(Of String)
        Get
            Return Me.m_ViewCols
        End Get
        Set(ByVal value As List(Of String))
            Me.m_ViewCols = value
        End Set
    End Property

    '''<summary>
    ''' Das Flag zeigt an, ob der Text im RichTextBox gespeichert bzw. aus einer
    ''' Filterdatei geladen wurde. Bei jeder Textänderung wird es zurückgesetzt.
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_rTextSaved As Boolean = False

    Private Sub frmFilter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim str As String

        ' Runs once at Load; an empty ViewCols leaves the column drop-down without items.
        For Each str In m_ViewCols
            Me.ToolStripColumn.DropDownItems.Add(str)

        Next
        ' Turning off AutoSize keeps the menu button at a fixed width instead of sizing to its
        ' text.
        Me.ToolStripColumn.AutoSize = False
        Me.ToolStripColumn.Width = 100

        'Expression DropDownList

        Dim strExpression As New List(Of String)
        strExpression.Add("AND")
        strExpression.Add("BETWEEN")
        strExpression.Add("CHILD")
        strExpression.Add("FALSE")
        strExpression.Add("IN")
        strExpression.Add("IS")
        strExpression.Add("LIKE")
        strExpression.Add("NOT")
        strExpression.Add("NULL")
        strExpression.Add("OR")
        strExpression.Add("PARENT")
        strExpression.Add("TRUE")

        Dim str1 As String

        For Each str1 In strExpression
            Me.ToolStripExpression.DropDownItems.Add(str1)

        Next
        Me.ToolStripExpression.AutoSize = False
        Me.ToolStripExpression.Width = 100

        Dim strOperator As New List(Of String)
        strOperator.Add("<")
        strOperator.Add(">")
        strOperator.Add("<=")
        strOperator.Add(">=")
        strOperator.Add("<>")
        strOperator.Add("=")
        strOperator.Add("IN")
        strOperator.Add("LIKE")

        Dim str2 As String

        For Each str2 In strOperator
            Me.ToolStripOperator.DropDownItems.Add(str2)

        Next
        Me.ToolStripOperator.AutoSize = False
        Me.ToolStripOperator.Width = 100


        Me.MenuBtnFilter.AutoSize = False
        Me.MenuBtnFilter.Width = 50
        Me.MenuBtnReset.AutoSize = False
        Me.MenuBtnReset.Width = 50

        ' Needed for the RichTextBox1 DragEnter and DragDrop handlers below to receive file drops.
        RichTextBox1.AllowDrop = True

        'Beim Start wird der Text im RichTextBox1 im Gegensatz zur alten Version, die den Text
        'aus der Registry einlas, nicht mehr geladen. Die Filtertext wird im Filter Ordner abgelegt.
    End Sub

    Private Sub MenuFilter_Click(sender As Object, e As EventArgs) Handles MenuFilter.Click, MenuBtnFilter.Click
        ' Only the plain Text is passed, so the coloring is lost; an empty box is raised as well.
        RaiseEvent FilterJournalGrid(Me, RichTextBox1.Text)
    End Sub

    Private Sub ToolStripExpression_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStripOperator.DropDownItemClicked, ToolStripExpression.DropDownItemClicked
        ' Both the operator and the expression drop-downs share this handler and insert the item
        ' text unchanged.
        Dim str As String = e.ClickedItem.Text
        ' A scratch box turns the text into RTF that carries the font and color, and assigning
        ' SelectedRtf replaces the current selection or inserts at the caret, giving one colored
        ' run without changing the neighbouring text.
        Dim rtbScratch As New RichTextBox
        rtbScratch.Font = RichTextBox1.Font
        rtbScratch.ForeColor = Drawing.Color.DarkBlue
        rtbScratch.Text = str
        Dim rtf As String = rtbScratch.Rtf
        rtbScratch.Dispose()
        RichTextBox1.SelectedRtf = rtf
        RichTextBox1.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub ToolStripColumn_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStripColumn.DropDownItemClicked
        ' Brackets keep a column name with spaces as one identifier, e.g. Order Date becomes
        ' [Order Date].
        Dim str As String = "[" & e.ClickedItem.Text & "]"
        Dim rtbScratch As New RichTextBox
        rtbScratch.Font = RichTextBox1.Font
        rtbScratch.ForeColor = Drawing.Color.DarkRed
        rtbScratch.Text = str
        Dim rtf As String = rtbScratch.Rtf
        rtbScratch.Dispose()
        RichTextBox1.SelectedRtf = rtf
        RichTextBox1.ForeColor = Drawing.Color.Black
    End Sub

    Private Sub ResetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MenuReset.Click, MenuBtnReset.Click
        RaiseEvent FilterJournalGridReset(Me)

    End Sub


    Private Sub frmFilter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key; closing raises FormClosed, which stores the text in the
        ' settings.
        If e.KeyChar = Chr(27) Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub MenuLoadFilter_Click(sender As Object, e As EventArgs) Handles MenuLoadFilter.Click
        Dim cdlOpen As New OpenFileDialog

        With cdlOpen
            .Filter = "JIM-Filter (*.jf)|*.jf"
            .FilterIndex = 1
            .Multiselect = False
            .InitialDirectory = My.Settings.frmOptionsPathFilter
        End With

        If cdlOpen.ShowDialog() = DialogResult.OK Then

            Try
                ' LoadFile with RichText expects an RTF file; if it throws, the message is shown
                ' and the flag is left as it was.
                RichTextBox1.LoadFile(cdlOpen.FileName, RichTextBoxStreamType.RichText)
                ' Set after LoadFile, since any TextChanged raised while loading clears it.
                m_rTextSaved = True
            Catch rtfexpression As Exception
                MsgBox(rtfexpression.Message, MsgBoxStyle.Critical)
            End Try

        End If

    End Sub

    Private Sub MenuSaveFilter_Click(sender As Object, e As EventArgs) Handles MenuSaveFilter.Click
        SaveFilter()
    End Sub

    ''' <summary>
    ''' Returns True only when the user confirms the dialog and the save succeeds; a cancel or a
    ''' write error returns False.
    ''' </summary>
    Private Function SaveFilter() As Boolean
        Dim cdlSave As New SaveFileDialog


        With cdlSave
            .Filter = "JIM-Filter (*.jf)|*.jf"
            .FilterIndex = 1
            .InitialDirectory = My.Settings.frmOptionsPathFilter
        End With

        If cdlSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' RichNoOleObjs writes RTF without embedded OLE objects, which the RichText
                ' loaders read back.
                RichTextBox1.SaveFile(cdlSave.FileName, RichTextBoxStreamType.RichNoOleObjs)
            Catch rtfexpression As Exception
                MsgBox(rtfexpression.Message, MsgBoxStyle.Critical)
                Return False
            End Try
            m_rTextSaved = True
            Return True
        End If
        Return False
    End Function

    Private Sub frmFilter_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        Exit Sub


    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        'Wird der Text geändert, wird die Variable m_rTextSaved zurückgesetzt
        m_rTextSaved = False
    End Sub

    Private Sub MenuClear_Click_1(sender As Object, e As EventArgs) Handles MenuClear.Click
        'Löscht den gesamten Text
        RichTextBox1.Text = ""
    End Sub


    Private Sub MsFilterHelp_Click(sender As Object, e As EventArgs) Handles MsFilterHelp.Click
        ' The help file path is relative to the application's startup folder.
        Dim strPDF As String = Application.StartupPath & "\Doc\system-data-datacolumn-expression.pdf"
        OpenDocument(strPDF)
    End Sub

    Private Sub frmFilter_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Restoring in Shown runs after the drop-downs have been set up in Load.
        LoadSettings()
    End Sub

    Private Sub LoadSettings()
        'Die im Advanced Filtre verwenete Filtervorschrift wird nicht mehr in
        'der Registry gespeichert, die Filtertexte können dann bei Bedarf aus
        'dem Filter Verzeichnis geladen werden.
        ' Beim Start wird aber der letzte Text geladen.

        Try
            ' The stored RTF is inserted at the caret; if the stored value is not valid RTF the
            ' assignment throws and the fallback puts it in as plain text.
            RichTextBox1.SelectedRtf = My.Settings.frmFilterRtfText
        Catch ex As Exception
            RichTextBox1.Text = My.Settings.frmFilterRtfText
            ' Mono leaves the caret at -1 after the failed assignment; the next key would throw.
            RichTextBox1.SelectionStart = 0
        End Try

    End Sub

    Public Sub SaveSettings()
        ' SelectAll makes SelectedRtf cover the whole document, the same form LoadSettings later
        ' feeds back through SelectedRtf.
        RichTextBox1.SelectAll()
        My.Settings.frmFilterRtfText = RichTextBox1.SelectedRtf
        RichTextBox1.DeselectAll()
        ' Without Save the stored text would only live in memory for this run.
        My.Settings.Save()
    End Sub

    Private Sub frmFilter_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs on every way the form closes, including Escape from the form or the text box.
        SaveSettings()
    End Sub

    Private Sub frmFilter_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        'Drag and Drop ein *.jf File
        Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
        ' Only the last dropped file is used; any others are ignored.
        Dim MyFile = files.Last
        Dim str As String = MyFile.ToLower
        ' The test is a case-insensitive substring match on the path; a file without .jf is
        ' ignored without a message.
        If str.Contains(".jf") = True Then

            Try
                RichTextBox1.LoadFile(str, RichTextBoxStreamType.RichText)
            Catch rtfexpression As Exception
                MsgBox(rtfexpression.Message, MsgBoxStyle.Critical)
            End Try
        Else
            'Wrong FileType
        End If


    End Sub

    Private Sub frmFilter_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        ' Only file drops get the Copy effect; any other data leaves the effect at None, so the
        ' drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Handles drops on the text box itself, which has its own AllowDrop and so receives the drop
    ''' instead of the form.
    ''' </summary>
    Private Sub RichTextBox1_DragDrop(sender As Object, e As DragEventArgs) Handles RichTextBox1.DragDrop
        'Drag and Drop ein *.jf File
        Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
        Dim MyFile = files.Last
        Dim str As String = MyFile.ToLower
        If str.Contains(".jf") = True Then

            Try
                RichTextBox1.LoadFile(str, RichTextBoxStreamType.RichText)
            Catch rtfexpression As Exception
                MsgBox(rtfexpression.Message, MsgBoxStyle.Critical)
            End Try
        Else
            'Wrong FileType
        End If
    End Sub

    Private Sub RichTextBox1_DragEnter(sender As Object, e As DragEventArgs) Handles RichTextBox1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub OpenFilterDirectoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenFilterDirectoryToolStripMenuItem.Click
        ' Opens the Filter folder under the startup path, not the settings path the open and save
        ' dialogs start in.
        Dim sFitlerPath As String = Application.StartupPath & "\Filter\"
        Process.Start("explorer.exe", sFitlerPath)
    End Sub

    Private Sub RichTextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RichTextBox1.KeyPress
        ' A typed quote inserts a green pair and puts the caret between them, e.g. with the caret
        ' at 5 the quotes take positions 5 and 6 and the caret ends at 6; Handled stops the typed
        ' quote from also being inserted.
        If e.KeyChar = "'" Then
            Dim selStart As Integer = RichTextBox1.SelectionStart

            Dim rtbScratch As New RichTextBox
            rtbScratch.Font = RichTextBox1.Font
            rtbScratch.ForeColor = Drawing.Color.DarkOliveGreen
            rtbScratch.Text = "''"
            Dim rtf As String = rtbScratch.Rtf
            rtbScratch.Dispose()
            RichTextBox1.SelectedRtf = rtf
            RichTextBox1.SelectionStart = selStart + 1
            e.Handled = True
        End If
    End Sub


    'Enter Funktion
    'Da bei einem Filtertext, der mehr als eine Bedingung enthält kein Carriage Return
    'möglich ist wird die Enter Funktion eingeführt.
    'http://msdn.microsoft.com/en-us/library/system.windows.forms.richtextbox.keydown(v=vs.85).aspx
    'http://msdn.microsoft.com/en-us/library/system.windows.forms.richtextbox.intercept(v=vs.85).aspx
    Private Sub RichTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles RichTextBox1.KeyDown

        ' The line break is inserted as RTF so it gets black text, and the caret is moved past it.
        If e.KeyCode = Keys.Enter Then
            Dim selStart As Integer = RichTextBox1.SelectionStart

            Dim rtbScratch As New RichTextBox
            rtbScratch.Font = RichTextBox1.Font
            rtbScratch.ForeColor = Drawing.Color.Black
            rtbScratch.Text = vbNewLine
            Dim rtf As String = rtbScratch.Rtf
            rtbScratch.Dispose()
            RichTextBox1.SelectedRtf = rtf
            ' RichTextBox stores a line break as one character, so selStart + 1 is just after the
            ' new break.
            RichTextBox1.SelectionStart = selStart + 1
            e.Handled = True

        End If

        ' Escape inside the box also closes the form, which saves the text through FormClosed.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If

    End Sub


End Class
