Partial Class dsByDay
End Class
