Imports WindowsApplication1

''' <summary>Job 7: programming a button in Form2 (and Form5 for an EXE job) from Button*_Click.</summary>
Public Class ProgrammingTests

    <Fact>
    Public Sub ProgrammingAButtonThroughForm2WritesItsLineAndLeavesTheOthers()
        Using app As New KeyPadApp()
            Dim strBefore() As String = app.Lines("KeyPadActions.ini")
            Dim f2 As Form2 = app.Form2
            Dim f5 As Form5 = WindowsApplication1.My.MyProject.Forms.Form5
            Dim strExeSlot As String = Nothing
            Dim strSaved As String = Nothing
            KeyPadApp.WhenShown(Function() f2,
                Sub()
                    ' RadioButton3 is selected and the queued answer of 250 is given before Label1
                    ' is clicked, which produces the first job, DLY250, in the saved line.
                    f2.RadioButton3.Checked = True
                    app.AnswerDialog("OK", "250")
                    KeyPadApp.ClickSlot(f2.Label1)
                    f2.RadioButton1.Checked = True
                    ' Form5 only opens when Label2 is clicked with RadioButton1 selected, so its
                    ' handler is registered first and then fills in the path and confirms; Label2
                    ' then reads "EXE/bin/true``Normal".
                    KeyPadApp.WhenShown(Function() f5,
                        Sub()
                            f5.TextBox1.Text = "/bin/true"
                            f5.Button1.PerformClick()
                        End Sub)
                    KeyPadApp.ClickSlot(f2.Label2)
                    strExeSlot = f2.Label2.Text
                    ' The right-click removes the EXE job from Label2 again, so only the Label1
                    ' and Label13 jobs are saved, which the "Saved 2 job(s)" text confirms.
                    KeyPadApp.ClickSlot(f2.Label2, MouseButtons.Right)
                    f2.RadioButton7.Checked = True
                    app.AnswerDialog("OK", "hi")
                    KeyPadApp.ClickSlot(f2.Label13)
                    ' This queued OK answers the dialog raised by Button1, and its text is read
                    ' into strSaved.
                    app.AnswerDialog("OK")
                    f2.Button1.PerformClick()
                    strSaved = app.DialogText
                End Sub)
            app.Form.Button3A.PerformClick()

            Assert.Equal("EXE/bin/true``Normal", strExeSlot)
            Dim strAfter() As String = app.Lines("KeyPadActions.ini")
            Assert.Equal("Button3A=DLY250" & Form1.strJobSeparator & "TXThi", strAfter(3))
            strAfter(3) = strBefore(3)
            Assert.Equal(strBefore, strAfter)
            Assert.Contains("Saved 2 job(s) for Button 3A", strSaved)
            Assert.Equal(Color.Green, app.Form.Button3A.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Form2ShowsTheJobsOfTheButtonAndProfileItIsOpenedFor()
        Using app As New KeyPadApp()
            app.Program(10, "DLY7", "AC1notepad")
            KeyPadApp.Raise(app.Form.PictureBox1, "OnClick", EventArgs.Empty)
            Dim strShown As String = Nothing
            KeyPadApp.WhenShown(Function() app.Form2,
                Sub()
                    strShown = app.Form2.Text & "|" & app.Form2.Label1.Text & "|" & app.Form2.Label2.Text & "|" & app.Form2.Label3.Text
                    app.Form2.Close()
                End Sub)
            app.Form.Button3A.PerformClick()
            ' Label3 is empty because only two jobs were programmed for this button.
            Assert.Equal("Button 3 - Profile 2 - Toggle Switch Down|DLY7|AC1notepad|", strShown)

            KeyPadApp.WhenShown(Function() app.Form2,
                Sub()
                    strShown = app.Form2.Text & "|" & app.Form2.Label1.Text
                    app.Form2.Close()
                End Sub)
            app.Form.Button4A.PerformClick()
            ' Button4A has no jobs in this profile, so Label1 is empty.
            Assert.Equal("Button 4 - Profile 2 - Toggle Switch Down|", strShown)
        End Using
    End Sub

End Class
