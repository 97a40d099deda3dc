' Stand-in for the maker's date picker control library, which can't be had here:
' a DateTimePicker with nothing added.
Namespace Global.WakoDateTimePicker
    Public Class WakoDateTimePicker
        Inherits System.Windows.Forms.DateTimePicker
    End Class
End Namespace
