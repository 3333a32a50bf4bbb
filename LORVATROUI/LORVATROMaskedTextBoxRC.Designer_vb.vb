<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LORVATROMaskedTextBoxRC
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox = New System.Windows.Forms.MaskedTextBox
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'TextBox
        '
        Me.TextBox.BackColor = System.Drawing.Color.White
        Me.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox.Location = New System.Drawing.Point(7, 4)
        Me.TextBox.Mask = "000000¤0000"
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Size = New System.Drawing.Size(100, 13)
        Me.TextBox.TabIndex = 0
        '
        'LORVATROMaskedTextBoxRC
        '
        Me.BackColor = System.Drawing.Color.Gray
        Me.Controls.Add(Me.TextBox)
        Me.Name = "LORVATROMaskedTextBoxRC"
        Me.Size = New System.Drawing.Size(112, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' Public and WithEvents, so the code-behind can handle its events and owning forms can reach
    ''' the inner box directly. Its size and position are recalculated at Load.
    ''' </summary>
    Public WithEvents TextBox As System.Windows.Forms.MaskedTextBox

End Class
