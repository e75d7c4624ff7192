<Assembly: Apartment(Threading.ApartmentState.STA)>
<Assembly: LevelOfParallelism(1)>

''' <summary>
''' Starts the program as My.Application does (frmMain, shown), on the settings as shipped, and
''' answers the dialogs that a job opens.
''' </summary>
Friend Module TestProgram

    Public ReadOnly Property Forms() As Rater.My.MyProject.MyForms
        Get
            Return Rater.My.MyProject.Forms
        End Get
    End Property

    Public Function Dir() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>
    ''' A first start: the shipped settings, every form made anew.
    ''' </summary>
    Public Function StartProgram() As frmMain
        File.Copy(Path.Combine(Dir, "Shipped", "Settings.xml"), Path.Combine(Dir, "Data", "Settings.xml"), True)
        Return Restart()
    End Function

    ''' <summary>
    ''' Closes the running program, if any, and starts it again on the settings it saved.
    ''' </summary>
    Public Function Restart() As frmMain
        For Each p As Reflection.PropertyInfo In GetType(Rater.My.MyProject.MyForms).GetProperties
            If p.PropertyType.IsSubclassOf(GetType(Form)) Then
                Dim f As Form = p.GetValue(Forms)
                If f IsNot Nothing AndAlso f Is Forms.frmMain Then f.Close()
                p.SetValue(Forms, Nothing)
            End If
        Next
        Forms.frmMain.Show()
        Application.DoEvents()
        Return Forms.frmMain
    End Function

    ''' <summary>
    ''' Past the licence screens of an evaluation copy, onto the Rate screen.
    ''' </summary>
    Public Function StartEvaluating() As frmMain
        Dim frm As frmMain = StartProgram()
        frm.btnAccept.PerformClick()
        frm.btnEvaluate.PerformClick()
        Return frm
    End Function

    ''' <summary>
    ''' Runs the action and answers the first dialog it opens (a message box or a file dialog) with
    ''' the given result, after typing the file name, if one is given, into a file dialog. Returns the
    ''' dialog's caption, or Nothing when none opened.
    ''' </summary>
    Public Function Answer(ByVal result As DialogResult, ByVal action As Action, Optional ByVal fileName As String = Nothing) As String
        Dim caption As String = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then
                                       caption = f.Text
                                       t.Stop()
                                       ' A file dialog takes its file name from its own Save or Open button.
                                       For Each b As Control In f.Controls
                                           If fileName IsNot Nothing AndAlso b.GetType Is GetType(ComboBox) AndAlso CType(b, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then b.Text = fileName
                                       Next
                                       For Each b As Control In f.Controls
                                           If result = DialogResult.OK And (b.Text = "Save" Or b.Text = "Open") Then CType(b, Button).PerformClick()
                                       Next
                                       If f.Visible Then f.DialogResult = result
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        action()
        t.Stop()
        Return caption
    End Function

    ''' <summary>
    ''' Types a code into a text box, one keystroke after another, as a user would.
    ''' </summary>
    Public Sub TypeInto(ByVal box As TextBox, ByVal text As String)
        box.Text = ""
        For Each c As Char In text
            box.Text &= c
        Next
    End Sub
End Module
