''' <summary>
''' Notice window that the tests find open by name and read through its LabelError control.
''' </summary>
Public Class FormError

End Class
