Partial Class MergeFormat

End Class
