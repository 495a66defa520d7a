Module DNA_INT
End Module
