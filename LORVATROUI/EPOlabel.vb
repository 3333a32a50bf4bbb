' A label that starts with the shared control background colour and middle-right text alignment.
' When useResolution is set, it shrinks its width, horizontal position and font size each time
' ClassSharedVariables raises the resolution change event. The constructor subscribes to that
' shared event and the Disposed handler unsubscribes, so the label stops reacting once disposed.
Imports System.Drawing

''' <summary>
''' Label customizados
''' </summary>
''' <remarks></remarks>
Partial Public Class EPOlabel
    Inherits System.Windows.Forms.Label
    Dim pUseResolution As Boolean
    Dim pColor As Color = EPOcolors.backColorControls
    Sub New()
        MyBase.New()
        InitializeComponent() 'Necesario para el Diseñador de Clases

        'Add any initialization after the InitializeComponent() call.
        Me.BackColor = EPOcolors.backColorControls
        Me.TextAlign = ContentAlignment.MiddleRight
        ' Each instance adds its own handler to a shared event, and EPOlabel_Disposed removes that
        ' same handler.
        AddHandler ClassSharedVariables.onChangeResolutionCons, AddressOf onChangeResolutionCons
        AddHandler Me.Disposed, AddressOf EPOlabel_Disposed
    End Sub

    Private Sub EPOlabel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler ClassSharedVariables.onChangeResolutionCons, AddressOf onChangeResolutionCons
    End Sub

    Public Property useResolution() As Boolean
        Get
            Return pUseResolution
        End Get
        Set(ByVal Value As Boolean)
            pUseResolution = Value
        End Set
    End Property

    ''' <summary>
    ''' With resolution 2, a label 120 wide at X 40 with an 8-point font becomes 60 wide at X 20
    ''' with a 4-point font, while Y and height stay unchanged.
    ''' </summary>
    Private Sub onChangeResolutionCons(ByVal resolution As Double)
        If Not pUseResolution OrElse DesignMode Then Exit Sub
        Dim newLocation As New Point

        Me.Width = Me.Width / resolution

        newLocation.X = Me.Location.X / resolution
        newLocation.Y = Me.Location.Y
        Me.Font = New Font(Me.Font.Name, Me.Font.Size / resolution, Me.Font.Style, GraphicsUnit.Point, Me.Font.GdiCharSet)
        Me.Location = newLocation

    End Sub

#Region "propiedades"

    ''' <summary>
    ''' In the designer the getter gives a fixed grey. At run time it gives the stored value.
    ''' Setting it does not change BackColor.
    ''' </summary>
    Shadows Property Color() As Color
        Set(ByVal value As Color)
            pColor = value
        End Set
        Get
            If DesignMode Then
                Return Color.FromArgb(215, 215, 215)
            Else
                Return pColor
            End If
        End Get
    End Property

#End Region
End Class
