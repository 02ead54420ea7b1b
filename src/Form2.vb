' On load, fills a six-column grid of students, class, written, oral, practical and average marks
' from the semicolon-separated lines of voti.txt, or warns and closes the form when that file is
' absent.
Imports System.IO

Public Class Form2

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The relative path is resolved against the process's current working directory.
        If File.Exists("voti.txt") Then
            'crea figura DataGridView
            Dim dg As New DataGridView
            dg.Size = New Size(620, 320)           'imposta Dimensione
            dg.Location = New Point(10, 70)        'imposta Posizione
            dg.RowHeadersVisible = False           'toglie intestazione righe
            dg.SelectionMode = DataGridViewSelectionMode.CellSelect
            dg.DefaultCellStyle.SelectionBackColor = Color.White
            dg.DefaultCellStyle.SelectionForeColor = Color.Black
            ' ColumnCount must be set first, because the Columns(0) to Columns(5) lookups below
            ' need those columns to exist.
            dg.ColumnCount = 6

            dg.Columns(0).Name = "Alunno"          'intestazione colonne
            dg.Columns(0).Width = 200
            dg.Columns(1).Name = "Classe"
            dg.Columns(1).Width = 80
            dg.Columns(2).Name = "Scritto"
            dg.Columns(2).Width = 80
            dg.Columns(3).Name = "Orale"
            dg.Columns(3).Width = 80
            dg.Columns(4).Name = "Pratica"
            dg.Columns(4).Width = 80
            dg.Columns(5).Name = "Media"
            dg.Columns(5).Width = 80

            dg.Visible = True
            Me.Controls.Add(dg)

            Dim inputfile As StreamReader
            inputfile = New StreamReader("voti.txt")
            Dim line As String
            Dim text() As String
            Do 'Fino a fine file
                line = inputfile.ReadLine     'legge riga
                ' ReadLine returns Nothing at end of file, so the check stops the loop before
                ' Split runs on it.
                If line Is Nothing Then Exit Do
                text = line.Split(";"c)       'spezza riga
                ' Fields fill columns left to right, so "X;3A;7;8;6;7" adds one row whose Media
                ' cell is 7.
                dg.Rows.Add(text)             'aggiunge riga a DataGrid
            Loop
            inputfile.Close()

        Else
            MessageBox.Show("Non è stato inserito alcun dato!", "Attenzione")
            ' Closing from Load dismisses the form without showing an empty grid.
            Me.Close()
        End If

    End Sub

End Class
