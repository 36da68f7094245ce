Partial Class Curves
End Class
