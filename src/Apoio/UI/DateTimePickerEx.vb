' Apoio.UI.DateTimePickerEx: the date picker the screens place; a plain DateTimePicker.
Namespace Apoio.UI

    Public Class DateTimePickerEx
        Inherits DateTimePicker
    End Class

End Namespace
