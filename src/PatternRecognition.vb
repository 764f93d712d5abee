' Filled by issue #9
Public Class PatternRecognition
    Public Function KNearestNeighbors(data As Double()(), labels As Integer()) As Integer()
        Return Nothing
    End Function
    Public Function SupportVectorMachines(data As Double()(), labels As Integer()) As Integer()
        Return Nothing
    End Function
    Public Function DecisionTrees(data As Double()(), labels As Integer()) As Integer()
        Return Nothing
    End Function
    Public Function NeuralNetworks(data As Double()(), labels As Integer()) As Integer()
        Return Nothing
    End Function
    Public Function ClusteringAlgorithms(data As Double()(), labels As Integer()) As Integer()
        Return Nothing
    End Function
End Class
