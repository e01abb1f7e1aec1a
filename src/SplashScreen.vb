Public NotInheritable Class SplashScreen

    'Questa form può essere utilizzata nella maschera principale o in qualsiasi altra
    ' maschera dell'applicazione impostando la proprietà IsSplashScreen del progetto su
    'TRUE e passando il corretto SplashScreen


    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Impostare il testo relativo alla finestra di dialogo tramite le informazioni dell'applicazione.

        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' With no title set, the assembly name without any extension is shown.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Version.Text starts as the designer template "Versione {0}.{1:00}", so version 2.3 shows
        ' as "Versione 2.03". The template is overwritten, so this works once per form.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        'Copyright testo direttamente
        Copyright.Text = My.Application.Info.Copyright


    End Sub

End Class
