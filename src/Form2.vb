''' <summary>
''' The startup error dialog: DatOpen and InitVoice mark the failed steps, Continue goes on and End
''' ends the program.
''' </summary>
Public Class Form2

End Class
