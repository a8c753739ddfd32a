''' <summary>
''' A date that may be empty: BindableValue is the date, or DBNull when none is chosen.
''' </summary>
Public Class Torlafen_SelectDate
    Inherits Janus.Windows.CalendarCombo.CalendarCombo
End Class
