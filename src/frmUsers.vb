''' <summary>
''' Shows a dialog for managing the program's user profiles: switching the active user, and
''' creating, renaming, deleting, importing and exporting users. The list mirrors the shared user
''' table (NumUsers, MatUsuarios) and the 1-based active index UserActual, and it is rebuilt through
''' Refresh_Users after every change. A checked item marks the active user rather than a user
''' choice, so every list event re-checks only that item. Posa_Estat_Botons runs after each action
''' so the buttons follow the rules the action methods also enforce: the first user can't be renamed
''' or deleted, and neither can the active one.
''' </summary>
Public Class frmUsers
    ''' <summary>
    ''' Ensures the active user's values are saved through Guarda_Valors_Usuari only before the
    ''' first switch while this form is open; it is set to 1 after that save and reset to 0 on load.
    ''' </summary>
    Private PrimerUsuariCanviat As Integer = 0

    Private Sub frmUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load the resource string from the.resx file based on the current UI culture
        Try

            ' Every caption comes from the resources, and a missing resource is swallowed so the
            ' form still opens with its designer captions.
            Me.Text = My.Resources.Resources.Texte57
            btnCambiar.Text = My.Resources.Resources.Texte58
            btnNuevo.Text = My.Resources.Resources.Texte59
            btnEliminar.Text = My.Resources.Resources.Texte60
            btnCambiarNombre.Text = My.Resources.Resources.Texte61
            btnOK.Text = My.Resources.Resources.Texte63
            Label1.Text = My.Resources.Resources.Texte62
            btnExportar.Text = My.Resources.Resources.Texte69
            btnImportar.Text = My.Resources.Resources.Texte70
            btnDelAll.Text = My.Resources.Resources.Texte71

        Catch ex As Exception

        End Try

        PrimerUsuariCanviat = 0

        Dim i As Integer

        Try

            ' With CheckOnClick off, a click selects an item without toggling its box, which keeps
            ' the check free to mark the active user.
            listUsers.CheckOnClick = False
            listUsers.ThreeDCheckBoxes = False

            ' UserActual is 1-based while list indices are 0-based, so user i is item i - 1; for
            ' example, UserActual = 3 checks item 2.
            For i = 1 To NumUsers
                listUsers.Items.Add(MatUsuarios(i - 1))
                If i = UserActual Then
                    listUsers.SetItemChecked(i - 1, True)
                    labUserActual.Text = MatUsuarios(i - 1)
                End If
            Next

            Call Posa_Estat_Botons()

        Catch ex As Exception

        End Try

        Try
            ' Any nonzero AbrirUltimoUsuario counts as on; setting Checked here raises
            ' CheckedChanged, which writes the same 0 or 1 back.
            If AbrirUltimoUsuario = 0 Then
                CheckLastUser.Checked = False
            Else
                CheckLastUser.Checked = True
            End If


        Catch ex As Exception

        End Try

        Try
            ' Replaces the label's default link with one that spans the whole text and carries the
            ' help page address that LinkLabel1_LinkClicked opens.
            LinkLabel1.Links.Remove(LinkLabel1.Links(0))
            LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_users.htm")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Cambiar_Usuario()

        Dim i As Integer
        Try
            Cursor.Current = Cursors.WaitCursor

            Dim j As Integer

            ' With no selection, only the check marks are resynchronised further down and the
            ' active user stays the same.
            If listUsers.SelectedItem IsNot Nothing Then

                If PrimerUsuariCanviat = 0 Then
                    ' The outgoing user's values must be saved before UserActual changes, because
                    ' the save is keyed on the current index.
                    Call Guarda_Valors_Usuari(UserActual)
                    PrimerUsuariCanviat = 1
                End If
                ' Flags the shared state so the new user's values are loaded elsewhere in the
                ' program.
                CalCargarValorsUsuari = 1
                i = listUsers.SelectedIndex
                UserActual = i + 1
                listUsers.SetItemChecked(i, True)
                labUserActual.Text = MatUsuarios(i)
                UltimoUsuario = MatUsuarios(i)
                ' Only version-0 user storage keeps a file per user, so only then are the data and
                ' backup paths pointed at the new user's file.
                If VersionUsers = 0 Then
                    ArxiuXML = DirectoriUsers & MatUsuariosFile(i)
                    ArxiuXML_BackUp = DirectoriUsers & "backup\" & MatUsuariosFile(i)
                End If
            End If
            Try
                ' Unchecks everything and checks only the active user, so exactly one item stays
                ' marked whatever the user clicked.
                For j = 0 To listUsers.Items.Count - 1
                    listUsers.SetItemChecked(j, False)
                Next
                listUsers.SetItemChecked(UserActual - 1, True)
            Catch

            End Try

            Call Posa_Estat_Botons()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CambiarNom()

        Dim Nom As String          ' VARIABLE TEMPORAL DEL USUARI
        Dim Nom_Vell As String = ""          ' VARIABLE TEMPORAL DEL USUARI
        Nom = ""

        Try
            Cursor.Current = Cursors.WaitCursor

            If listUsers.SelectedItem IsNot Nothing Then
                ' The integer index is tested as a Boolean, so index 0 (the first user) is
                ' skipped; this matches the disabled rename button for that item.
                If listUsers.SelectedIndex Then
                    Nom_Vell = MatUsuarios(listUsers.SelectedIndex)
                    Nom = InputBox(My.Resources.Texte64, My.Resources.Texte65, Nom_Vell) 'PEDIMOS EL NOMBRE DEL NUEVO USUARIO
                    If Nom <> "" Then
                        Nom = Filtra_Nom_Usuari(Nom) ' Comprobamos que el nombre sea correcto
                        If Nom = "" Then Exit Sub
                        ' A change of case only, such as "ana" to "Ana", is let through even
                        ' though the case-insensitive duplicate check would match the old name
                        ' itself; any other name must not match an existing user in any case.
                        If (Nom <> Nom_Vell AndAlso UCase(Nom) = UCase(Nom_Vell)) OrElse Not ComprobaNomRepetit(Nom) Then
                            Call Cambia_Nom(Nom_Vell, Nom)
                            Call Refresh_Users()
                        Else
                            MsgBox(My.Resources.Texte68, MsgBoxStyle.Exclamation, My.Resources.Texte65)
                        End If
                    End If
                End If
            End If
            Call Posa_Estat_Botons()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NouUser()

        Dim Nom As String          ' VARIABLE TEMPORAL DEL USUARI

        Try
            Cursor.Current = Cursors.WaitCursor

            ' When new users are not permitted, the user gets a message and nothing else runs.
            If NoPermitirNuevosUsuarios = 1 Then
                MsgBox(My.Resources.Texte157, MsgBoxStyle.Information, My.Resources.Texte67)
                Exit Sub

            End If


            Nom = InputBox(My.Resources.Texte66, My.Resources.Texte67)
            If Nom <> "" Then
                Nom = Filtra_Nom_Usuari(Nom) ' Comprobamos que el nombre sea correcto
                If Nom = "" Then Exit Sub
                If Not ComprobaNomRepetit(Nom) Then
                    ' The storage version decides how the user is created; both paths are followed
                    ' by a reload of the list.
                    If VersionUsers = 0 Then
                        Call Nou_Usuari_v0(Nom)
                    Else
                        Call Nou_Usuari_v1(Nom)
                    End If
                    Call Refresh_Users()
                Else
                    MsgBox(My.Resources.Texte68, MsgBoxStyle.Exclamation, My.Resources.Texte67)
                End If
            End If
            Call Posa_Estat_Botons()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub EliminarUsuari()

        Dim Px As Integer        ' VARIABLE TEMPORAL PER A LES POSICIONS
        Dim nom As String = ""           ' VARIABLE PER A GUARDAR EL NOM DE L'ARXIU DE USUARI
        Try

            Cursor.Current = Cursors.WaitCursor


            If listUsers.SelectedItem IsNot Nothing Then
                nom = MatUsuarios(listUsers.SelectedIndex)
                ' Neither the active user nor the first user (index 0) can be deleted; the button
                ' state enforces the same rule.
                If UserActual <> listUsers.SelectedIndex + 1 And listUsers.SelectedIndex <> 0 Then
                    If VersionUsers = 0 Then
                        ' For version-0 storage the confirmation also shows the user's file name.
                        Px = MsgBox(String.Format(My.Resources.Texte72, nom) & vbCrLf & MatUsuariosFile(listUsers.SelectedIndex), MsgBoxStyle.YesNo, My.Resources.Texte73)
                    Else
                        Px = MsgBox(String.Format(My.Resources.Texte72, nom), MsgBoxStyle.YesNo, My.Resources.Texte73)
                    End If

                    If Px = vbYes Then

                        If VersionUsers = 0 Then
                            ' Version-0 deletion takes the list index, while version 1 takes the
                            ' user name.
                            Call Eliminar_Usuari_v0(listUsers.SelectedIndex)
                        Else
                            Call Eliminar_Usuari_v1(nom)
                        End If
                        ' Deleting an entry above the active user shifts it up one place, so the
                        ' index is moved with it. Example: active user 4 (item 3) and item 1
                        ' deleted gives UserActual = 3, still the same person.
                        If listUsers.SelectedIndex < UserActual - 1 Then
                            UserActual = UserActual - 1
                            If UserActual <= 0 Then UserActual = 0
                        End If
                        Call Refresh_Users()

                    End If
                End If
            End If
            Call Posa_Estat_Botons()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EliminarTotsUsuaris()

        Dim Px As Integer        ' VARIABLE TEMPORAL PER A LES POSICIONS
        Dim nom As String = ""           ' VARIABLE PER A GUARDAR EL NOM DE L'ARXIU DE USUARI
        Try

            Cursor.Current = Cursors.WaitCursor


            ' Bulk delete is allowed only while the first user is active and at least one other
            ' user exists, so the active user always survives.
            If UserActual = 1 And NumUsers > 1 Then

                Px = MsgBox(String.Format(My.Resources.Texte74, nom), MsgBoxStyle.YesNo, My.Resources.Texte76)

                ' Two separate confirmations are required before anything is deleted.
                If Px = vbYes Then

                    Px = MsgBox(String.Format(My.Resources.Texte75, nom), MsgBoxStyle.YesNo, My.Resources.Texte76)
                    If Px = vbYes Then
                        ' Px now counts through users 2 to NumUsers and leaves the first user in
                        ' place; UserActual stays 1.
                        For Px = 2 To NumUsers
                            nom = MatUsuarios(Px - 1)

                            If VersionUsers = 0 Then
                                Call Eliminar_Usuari_v0(Px - 1)
                            Else
                                Call Eliminar_Usuari_v1(nom)
                            End If

                        Next
                        Call Refresh_Users()
                    End If


                End If
            End If
            Call Posa_Estat_Botons()
        Catch ex As Exception

        End Try

    End Sub

 

    Private Sub ImportaUsuario()

        Dim NomImport As String = ""
        Dim FaltenDadesOK As Integer = 0

        Try
            ' The import is blocked with a message when importing is not permitted.
            If NoPermitirImportar = 1 Then
                MsgBox(My.Resources.Texte158, MsgBoxStyle.Information, My.Resources.Texte145)
                Exit Sub

            End If

            OpenFileDialog1.Title = My.Resources.Texte145
            OpenFileDialog1.Filter = My.Resources.FiltreUser
            ' The filter index is 1-based, so this preselects the second filter in FiltreUser.
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
            OpenFileDialog1.FileName = ""
        Catch
        End Try

        Try

            If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                NomImport = OpenFileDialog1.FileName
                If NomImport <> "" Then
                    Cursor.Current = Cursors.WaitCursor
                    ' Mode 0 is the plain import; FaltenDadesOK is handed to the import routine
                    ' and is not used here afterwards.
                    Call Importar_Usuari(NomImport, 0, FaltenDadesOK) 'Modo 0, importar normal
                    Call Refresh_Users()
                    Call Posa_Estat_Botons()
                End If
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Cleans a proposed user name. It removes characters that are invalid in Windows file names,
    ''' plus &amp;, ' and double quotes, cuts the result to 80 characters and trims it. An empty
    ''' string means the callers abandon the action.
    ''' </summary>
    Private Function Filtra_Nom_Usuari(ByVal Nom As String) As String

        Dim NomCurt As String = ""
        Try

            ' Holds the raw input cut to 80 characters so that any change made by the cleaning can
            ' be detected afterwards.
            NomCurt = Strings.Left(Nom, 80)

            Nom = Replace(Nom, "\", "", 1, -1, CompareMethod.Binary)
            Nom = Replace(Nom, "/", "", 1, -1, CompareMethod.Binary)
            Nom = Replace(Nom, ":", "", 1, -1, CompareMethod.Binary)
            Nom = Replace(Nom, "*", "", 1, -1, CompareMethod.Binary)
            Nom = Replace(Nom, "?", "", 1, -1, CompareMethod.Binary)
            Nom = Replace(Nom, "|", "", 1, -1, CompareMethod.Binary)
            Nom = Replace(Nom, "<", "", 1, -1, CompareMethod.Binary)
            Nom = Replace(Nom, ">", "", 1, -1, CompareMethod.Binary)
            Nom = Replace(Nom, "&", "", 1, -1, CompareMethod.Binary)
            Nom = Replace(Nom, "'", "", 1, -1, CompareMethod.Binary)
            Nom = Replace(Nom, Chr(34), "", 1, -1, CompareMethod.Binary)

            Nom = Strings.Left(Nom, 80)
            Nom = Trim(Nom)

            ' The user is warned whenever cleaning altered the name. Example: "Ana/B" becomes
            ' "AnaB" and the warning appears; a 90-letter name with no bad characters gives the
            ' same 80-character value both ways, so no warning appears.
            If Nom <> NomCurt Then
                MsgBox(My.Resources.Texte246, MsgBoxStyle.Exclamation, "GarvaTia Física")
            End If

        Catch ex As Exception

        End Try
        Return Nom

    End Function

    ''' <summary>
    ''' Reloads the shared user table and rebuilds the list from it, checking the active user; the
    ''' selection is lost, so callers refresh the button states afterwards.
    ''' </summary>
    Private Sub Refresh_Users()

        Dim i As Integer

        Try

            ' Llegeix_Usuaris runs first so that NumUsers and MatUsuarios hold the table the loop
            ' below copies into the list.
            Call Llegeix_Usuaris()

            listUsers.Items.Clear()

            For i = 1 To NumUsers
                listUsers.Items.Add(MatUsuarios(i - 1))
                If i = UserActual Then
                    listUsers.SetItemChecked(i - 1, True)
                    labUserActual.Text = MatUsuarios(i - 1)
                End If
            Next
        Catch

        End Try


    End Sub

    ''' <summary>
    ''' The match ignores case through UCase and stops at the first hit; if an exception is raised,
    ''' the function returns its default, False.
    ''' </summary>
    Private Function ComprobaNomRepetit(ByVal Nom As String) As Boolean

        Dim i As Integer

        Try
            For i = 1 To NumUsers
                If UCase(Nom) = UCase(MatUsuarios(i - 1)) Then
                    ComprobaNomRepetit = True
                    Exit Function
                End If
            Next

            ComprobaNomRepetit = False

        Catch
        End Try

    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnCambiarNombre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCambiarNombre.Click
        Call CambiarNom()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        Call NouUser()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        Call EliminarUsuari()
    End Sub

    Private Sub btnDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAll.Click
        Call EliminarTotsUsuaris()
    End Sub

    Private Sub btnCambiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCambiar.Click
        Call Cambiar_Usuario()
    End Sub

    ''' <summary>
    ''' Whatever a click did to the check boxes, only the active user is checked again.
    ''' </summary>
    Private Sub listUsers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles listUsers.Click
        Try

            Dim j As Integer

            For j = 0 To listUsers.Items.Count - 1
                listUsers.SetItemChecked(j, False)
            Next
            listUsers.SetItemChecked(UserActual - 1, True)
        Catch

        End Try

        Call Posa_Estat_Botons()

    End Sub

    ''' <summary>
    ''' A double-click switches to the clicked user and closes the dialog at once.
    ''' </summary>
    Private Sub listUsers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listUsers.DoubleClick
        Dim j As Integer
        Try
            Call Cambiar_Usuario()
            Try
                For j = 0 To listUsers.Items.Count - 1
                    listUsers.SetItemChecked(j, False)
                Next
                listUsers.SetItemChecked(UserActual - 1, True)
            Catch

            End Try

            Call Posa_Estat_Botons()
            Me.Close()
        Catch

        End Try
    End Sub

    Private Sub listUsers_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles listUsers.KeyPress

        Dim j As Integer

        Try
            ' Only Enter (character 13) switches users; other keys just resynchronise the checks
            ' and buttons.
            If e.KeyChar = Chr(13) Then
                Call Cambiar_Usuario()
            End If
            Try
                For j = 0 To listUsers.Items.Count - 1
                    listUsers.SetItemChecked(j, False)
                Next
                listUsers.SetItemChecked(UserActual - 1, True)
            Catch

            End Try

            Call Posa_Estat_Botons()
        Catch

        End Try

    End Sub

    Private Sub listUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listUsers.SelectedIndexChanged
        Dim j As Integer

        Try
            For j = 0 To listUsers.Items.Count - 1
                listUsers.SetItemChecked(j, False)
            Next
            listUsers.SetItemChecked(UserActual - 1, True)
        Catch

        End Try

        Call Posa_Estat_Botons()
    End Sub

    ''' <summary>
    ''' Sets each button from the current selection and the active user, so the buttons never offer
    ''' an action that the action methods would refuse.
    ''' </summary>
    Private Sub Posa_Estat_Botons()

        Try
            ' With no selection, every action that needs a target user is disabled; Import stays
            ' available.
            If listUsers.SelectedIndex < 0 Then
                btnCambiar.Enabled = False
                btnCambiarNombre.Enabled = False
                btnEliminar.Enabled = False
                ' This is the same rule that EliminarTotsUsuaris checks before deleting anything.
                If UserActual = 1 And NumUsers > 1 Then
                    btnDelAll.Enabled = True
                Else
                    btnDelAll.Enabled = False
                End If
                btnExportar.Enabled = False
                btnImportar.Enabled = True
            Else
                ' Switching to the user who is already active is pointless, so Switch is disabled
                ' on that item.
                If listUsers.SelectedIndex = UserActual - 1 Then
                    btnCambiar.Enabled = False
                Else
                    btnCambiar.Enabled = True
                End If
                If listUsers.SelectedIndex = 0 Then
                    btnCambiarNombre.Enabled = False
                Else
                    btnCambiarNombre.Enabled = True
                End If
                If listUsers.SelectedIndex = UserActual - 1 Or listUsers.SelectedIndex = 0 Then
                    btnEliminar.Enabled = False
                Else
                    btnEliminar.Enabled = True
                End If
                If NumUsers > 1 And UserActual = 1 Then
                    btnDelAll.Enabled = True
                Else
                    btnDelAll.Enabled = False
                End If
                If listUsers.SelectedIndex < 0 Then
                    btnExportar.Enabled = False
                    btnImportar.Enabled = True
                Else
                    btnExportar.Enabled = True
                    btnImportar.Enabled = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        Try
            Call ExportaUsuario()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exports the selected user to a file chosen by the user; the Export button is enabled only
    ''' while an item is selected.
    ''' </summary>
    Private Sub ExportaUsuario()

        Dim NomExport As String = ""

        Try

            SaveFileDialog1.Title = My.Resources.Texte143
            SaveFileDialog1.Filter = My.Resources.FiltreUser
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
            ' The selected user's name is proposed as the default file name.
            SaveFileDialog1.FileName = MatUsuarios(listUsers.SelectedIndex)
        Catch

        End Try

        Try

            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

                NomExport = SaveFileDialog1.FileName
                If NomExport <> "" Then
                    Cursor.Current = Cursors.WaitCursor
                    ' The export routine receives the user name and the chosen path, not the list
                    ' index.
                    Call Exportar_Usuari(MatUsuarios(listUsers.SelectedIndex), NomExport)
                End If
            End If

        Catch

        End Try
    End Sub


    Private Sub btnImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportar.Click
        Try
            Call ImportaUsuario()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stores the check box state in the shared flag as 1 or 0, so the choice takes effect without
    ''' an OK button.
    ''' </summary>
    Private Sub CheckLastUser_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckLastUser.CheckedChanged
        Try

            If CheckLastUser.Checked = True Then
                AbrirUltimoUsuario = 1
            Else
                AbrirUltimoUsuario = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' The link data is the help address set on load; Process.Start hands it to the
            ' system's default handler, and any failure is swallowed.
            Dim sInfo As New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString())
            System.Diagnostics.Process.Start(sInfo)
        Catch ex As Exception

        End Try
    End Sub

End Class
