<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata usando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lTitolo1 = New System.Windows.Forms.Label()
        Me.lTitolo2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lTitolo1
        '
        Me.lTitolo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTitolo1.ForeColor = System.Drawing.Color.Black
        Me.lTitolo1.Location = New System.Drawing.Point(-2, 0)
        Me.lTitolo1.Name = "lTitolo1"
        Me.lTitolo1.Size = New System.Drawing.Size(643, 31)
        Me.lTitolo1.TabIndex = 4
        Me.lTitolo1.Text = "Istituto Esempio-Città Indirizzo Informatica"
        Me.lTitolo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lTitolo2
        '
        Me.lTitolo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTitolo2.ForeColor = System.Drawing.Color.DarkRed
        Me.lTitolo2.Location = New System.Drawing.Point(-2, 32)
        Me.lTitolo2.Name = "lTitolo2"
        Me.lTitolo2.Size = New System.Drawing.Size(643, 34)
        Me.lTitolo2.TabIndex = 3
        Me.lTitolo2.Text = "Alunni e voti di informatica inseriti in voti.txt"
        Me.lTitolo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 491)
        Me.Controls.Add(Me.lTitolo1)
        Me.Controls.Add(Me.lTitolo2)
        Me.Name = "Form2"
        Me.Text = "Media dei voti  Visual Basic .Net   XYZ2020"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lTitolo1 As System.Windows.Forms.Label
    Private WithEvents lTitolo2 As System.Windows.Forms.Label
End Class
