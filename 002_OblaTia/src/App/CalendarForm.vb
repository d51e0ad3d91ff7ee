Option Compare Text
Namespace App
Partial Class CalendarForm


End Class
End Namespace
