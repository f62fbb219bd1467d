Partial Class UpdateFileStructure
End Class
