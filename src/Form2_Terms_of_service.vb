''' <summary>
''' Terms-of-service window, opened from the 利用規約 button and closed with the main window.
''' </summary>
Public Class Form2_Terms_of_service

End Class
