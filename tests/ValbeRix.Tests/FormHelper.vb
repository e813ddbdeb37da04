<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' MainForm as the program shows it, the private handlers its events reach, and a profile to
''' load into it.
''' </summary>
Module FormHelper
    Public Const Profile As String = "{""name"":""Head_Office"",""gateway"":""vpn.example.com"",""domain_suffix"":""corp.example.com""," &
        """run_logon_script"":true,""auto_connect"":{""name"":""intranet.example.com"",""enabled"":true}," &
        """local_auth"":{""psk"":{""secret"":""s""},""xauth"":{""can_save"":false},""otp"":true}," &
        """child"":{""remote_ts"":[""10.0.0.0/8"",""203.0.113.10/32""]}}"

    Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' A new MainForm, shown with its editing panels as after an open, so Visible tells what the
    ''' handlers set.
    ''' </summary>
    Function ShownForm() As MainForm
        Dim form As New MainForm
        form.Show()
        CallPrivate(form, "SetLoadView", True)
        Return form
    End Function

    Function LoadedForm(json As String) As MainForm
        Dim form As MainForm = ShownForm()
        GetType(MainForm).GetField("SCXFile", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, SCX.File.Create(json))
        Assert.IsTrue(CallPrivate(form, "LoadSCX"))
        Return form
    End Function

    Sub Drop(form As MainForm, fileName As String)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {fileName})
        CallPrivate(form, "HandleDragDrop", form, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' Runs action while a timer looks for modal forms. The first one found goes to onDialog,
    ''' which should close it; any found after that is closed here. Returns how many were found.
    ''' </summary>
    Function DialogsOpenedBy(action As Action, onDialog As Action(Of Form)) As Integer
        Dim found As Integer = 0
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                       found += 1
                                       If found = 1 Then onDialog(dialog) Else dialog.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return found
    End Function
End Module
