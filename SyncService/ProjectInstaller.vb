Public Class ProjectInstaller

#Region " Component Designer generated code "

    ''' <summary>
    ''' Skipping InitializeComponent leaves Installers empty, so nothing gets registered.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

#End Region

End Class
