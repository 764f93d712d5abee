''' <summary>
''' Declares a class that has no members and no behavior of its own.
''' </summary>
Class PrizeChart

End Class
