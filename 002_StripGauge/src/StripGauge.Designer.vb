Partial Class StripGauge
    Inherits System.Windows.Forms.Control

#Region " component management "
    ' Required by the Control Designer
    Private components As System.ComponentModel.Container

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Release any external resources...
        If disposing Then
            ' Dispose of any local disposable objects
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Perform standard disposal
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
