''' <summary>
''' Declares a class whose body holds no fields, methods or initialization.
''' </summary>
Class LogFileCollector

End Class
