' A client lookup dialog: it loads every client from ClienteBLL into a four-column list and lets
' the user jump to a row by typing into the code, name, phone or cell box. The chosen client
' leaves through the form's Tag. Double-click, or Enter in the list or in the code, name or phone
' box, copies the focused row's Tag into Me.Tag, sets DialogResult to OK and closes. Load must add
' the columns before carregaClientes fills rows, because the search handlers read sub-items 1 to 3
' by position.
Imports Modelo.Lanvevio.Modelo
Imports Clientes.Lanvevio.BLL


Public Class frmProcurarCliente

    Private Sub frmProcurarCliente_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Column order fixes the sub-item indices: 1 is name, 2 is phone and 3 is cell, which the
        ' TextChanged handlers below rely on.
        listView1.Columns.Add("Cod.", 60, HorizontalAlignment.Left)
        listView1.Columns.Add("Nome", 190, HorizontalAlignment.Left)
        listView1.Columns.Add("Telefone", 140, HorizontalAlignment.Left)
        listView1.Columns.Add("celular", 140, HorizontalAlignment.Left)
        carregaClientes()
    End Sub


    Private Sub carregaClientes()

        Dim bllCliente As New ClienteBLL()

        ' A Nothing result skips filling and selecting entirely, leaving an empty list.
        Dim ListaClientes() As Cliente = bllCliente.GetClientes()

        If ListaClientes IsNot Nothing Then
            Dim intValor As Integer

            ' GetUpperBound(0) is the last index, so three clients give a loop from 0 to 2.
            For intValor = 0 To ListaClientes.GetUpperBound(0)
                Dim ls As ListViewItem = New ListViewItem

                ' The id is both the row text, which the code box searches, and the Tag, which is
                ' handed back to the caller on confirm.
                ls.Text = ListaClientes(intValor).ClienteId
                ls.SubItems.Add(ListaClientes(intValor).Nome)
                ls.SubItems.Add(ListaClientes(intValor).Telefone)
                ls.SubItems.Add(ListaClientes(intValor).Celular)
                ls.Tag = ListaClientes(intValor).ClienteId

                listView1.Items.Add(ls)


            Next intValor

            ' Selecting and focusing the first row means Enter works at once, since the confirm
            ' handlers read FocusedItem.
            listView1.TopItem.Selected = True
            listView1.TopItem.Focused = True
            listView1.TopItem.EnsureVisible()

            listView1.Select()

        End If

    End Sub

    Private Sub txtCodigo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodigo.TextChanged

        Dim lvItem As ListViewItem

        ' Localiza o item  com o valor digitado 
        ' Only the code column is searched: the one-argument overload also matches the name and
        ' phone columns. An empty list has no start index, so it finds nothing.
        lvItem = If(listView1.Items.Count > 0, listView1.FindItemWithText(txtCodigo.Text, False, 0), Nothing)

        If lvItem IsNot Nothing Then

            ' coloca o item em foco..
            lvItem.Selected = True
            lvItem.Focused = True
            lvItem.EnsureVisible()
        End If
    End Sub


    Private Sub txtNome_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtNome.TextChanged
        ' This returns the first row, in list order, whose name starts with the typed text.
        ' StartsWith is case-sensitive, so typing "Ma" with rows "Joao, Maria" picks Maria but
        ' "ma" does not. An empty box matches the first row.
        For x As Integer = 0 To listView1.Items.Count - 1

            If listView1.Items(x).SubItems(1).Text.StartsWith(txtNome.Text) Then
                listView1.Items(x).Selected = True
                listView1.Items(x).Focused = True
                listView1.Items(x).EnsureVisible()
                Exit Sub
            End If

        Next
        ' With no match, it falls back to the top visible row, so some row always stays focused
        ' for Enter.
        If listView1.TopItem IsNot Nothing Then
            listView1.TopItem.Selected = True
            listView1.TopItem.Focused = True
            listView1.TopItem.EnsureVisible()
        End If
    End Sub

    Private Sub txtTelefone_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTelefone.TextChanged
        ' Same prefix search as the name box, applied to the phone column (sub-item 2).
        For x As Integer = 0 To listView1.Items.Count - 1

            If listView1.Items(x).SubItems(2).Text.StartsWith(txtTelefone.Text) Then
                listView1.Items(x).Selected = True
                listView1.Items(x).Focused = True
                listView1.Items(x).EnsureVisible()
                Exit Sub
            End If

        Next
        If listView1.TopItem IsNot Nothing Then
            listView1.TopItem.Selected = True
            listView1.TopItem.Focused = True
            listView1.TopItem.EnsureVisible()
        End If
    End Sub

    Private Sub txtCelular_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCelular.TextChanged
        ' Same prefix search, applied to the cell column (sub-item 3).
        For x As Integer = 0 To listView1.Items.Count - 1

            If listView1.Items(x).SubItems(3).Text.StartsWith(txtCelular.Text) Then
                listView1.Items(x).Selected = True
                listView1.Items(x).Focused = True
                listView1.Items(x).EnsureVisible()
                Exit Sub
            End If

        Next
        If listView1.TopItem IsNot Nothing Then
            listView1.TopItem.Selected = True
            listView1.TopItem.Focused = True
            listView1.TopItem.EnsureVisible()
        End If
    End Sub

    Private Sub listView1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles listView1.DoubleClick
        ' Tag holds the ClienteId, so the id is returned as a string.
        Me.Tag = listView1.FocusedItem.Tag.ToString()
        Me.DialogResult = DialogResult.OK
        Me.Close()


    End Sub


    Private Sub btnFechar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFechar.Click
        ' Closes without setting DialogResult to OK and leaves Me.Tag unset.
        Close()
    End Sub

    Private Sub listView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles listView1.KeyPress
        ' Enter arrives as a carriage return. The code, name and phone boxes repeat this so Enter
        ' returns the focused row from them too.
        If e.KeyChar = ControlChars.Cr Then
            Me.Tag = listView1.FocusedItem.Tag.ToString()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub txtTelefone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelefone.KeyPress
        ' Enter in the phone box confirms whichever row the phone search last focused.
        If e.KeyChar = ControlChars.Cr Then
            Me.Tag = listView1.FocusedItem.Tag.ToString()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Me.Tag = listView1.FocusedItem.Tag.ToString()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub txtNome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNome.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Me.Tag = listView1.FocusedItem.Tag.ToString()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
