''' <summary>
''' Splash screen form; it declares no members of its own.
''' </summary>
Public NotInheritable Class SplashScreen

End Class
