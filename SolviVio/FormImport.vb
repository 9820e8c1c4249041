''' <summary>
''' Holds the program's icon in its resources ("$this.Icon"); the other screens read it from here.
''' </summary>
Public Class FormImport
    Inherits System.Windows.Forms.Form

End Class
