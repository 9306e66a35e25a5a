''' <summary>
''' Dialog that builds one launch entry and writes it onto a Form2 label.
''' </summary>
Public Class Form5

    ''' <summary>
    ''' Name of the Form2 label that receives the entry, such as "label3"; the caller sets it before
    ''' Save is pressed.
    ''' </summary>
    Public LabelToFillWhenDone As String

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        OpenFileDialog1.Title = "Select Any File"
        OpenFileDialog1.Filter = "Any File|*.*"
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        ' Clears the designer default "OpenFileDialog1" so it is not offered as the file name.
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
            ' Replaces the designer's cmd.exe hint with the chosen path.
            ToolTip1.SetToolTip(TextBox1, "Current Action: " & TextBox1.Text)
            TextBox2.Select()
        Else
            TextBox1.Select()
        End If
    End Sub

    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click
        TextBox1.Text = ""
    End Sub

    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tooltipTextForArguments As String = "To provide command-line arguments for the selected file, enter them in this field." &
    vbCrLf & "Arguments are additional options or parameters that can modify the behavior of the file when it is executed." &
    vbCrLf & "Separate multiple arguments with spaces, and enclose arguments containing spaces or special characters in double quotes (e.g. argument1 -option " & Chr(34) & "argument with spaces" & Chr(34) & " -flag)." &
    vbCrLf & "Please refer to the documentation or user manual for the selected file to determine which arguments are available and how they should be formatted."
        ToolTip1.SetToolTip(TextBox2, tooltipTextForArguments) ' Add tooltip to TextBox
        ' The item text itself is saved as the third field of the entry, so renaming an item
        ' changes what gets stored.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("Maximized")
        ComboBox1.Items.Add("Hidden")
        ComboBox1.Items.Add("Normal")
        ComboBox1.Items.Add("Minimized")
        ' Items.Clear leaves no selection, so this always selects Normal when the form loads.
        If ComboBox1.Text = "" Then
            ComboBox1.SelectedItem = "Normal"
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim str As String
        ' Only the file path is required; empty arguments leave the middle field empty.
        If Not String.IsNullOrEmpty(TextBox1.Text) Then
            ' The entry is the Form2 type prefix, then path, arguments and window style joined by
            ' backticks, e.g. path C:\a.exe, no arguments, Normal gives prefix &
            ' "C:\a.exe``Normal". A backtick typed into either box becomes another separator.
            str = Form2.strFileType & TextBox1.Text & "`" & TextBox2.Text & "`" & ComboBox1.Text
            ' Only these exact names are handled; for any other value nothing is written and the
            ' dialog stays open.
            If LabelToFillWhenDone = "label1" Then
                Form2.Label1.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label1, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label2" Then
                Form2.Label2.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label2, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label3" Then
                Form2.Label3.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label3, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label4" Then
                Form2.Label4.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label4, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label5" Then
                Form2.Label5.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label5, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label6" Then
                Form2.Label6.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label6, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label7" Then
                Form2.Label7.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label7, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label8" Then
                Form2.Label8.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label8, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label9" Then
                Form2.Label9.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label9, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label10" Then
                Form2.Label10.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label10, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label13" Then
                Form2.Label13.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label13, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label14" Then
                Form2.Label14.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label14, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label15" Then
                Form2.Label15.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label15, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label16" Then
                Form2.Label16.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label16, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label17" Then
                Form2.Label17.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label17, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label18" Then
                Form2.Label18.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label18, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label19" Then
                Form2.Label19.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label19, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label20" Then
                Form2.Label20.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label20, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label21" Then
                Form2.Label21.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label21, str)
                Me.Dispose()
            ElseIf LabelToFillWhenDone = "label22" Then
                Form2.Label22.Text = str
                Form2.ToolTip1.SetToolTip(Form2.Label22, str)
                Me.Dispose()
            End If
        Else
            MessageBox.Show("You did not enter a file path.", "Missing File Path")
            TextBox1.Select()
        End If
    End Sub

    ''' <summary>
    ''' Empties the fields on close so they do not carry over to a later showing of this instance.
    ''' </summary>
    Private Sub Form5_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TextBox1.Text = ""
        TextBox2.Text = ""
        ComboBox1.Text = ""
    End Sub

End Class
