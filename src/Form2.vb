Public Class Form2
    Inherits System.Windows.Forms.Form

#Region " Windows-Formular-Designer-Unterstützungscode "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows-Formular-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' The owner that ShowDialog(Me) hands in is the main window, whose title already names the
    ''' program and its release.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label1.Text = Me.Owner.Text

    End Sub

End Class
