''' <summary>
''' Bundles a Long, two nested PartitionContext records, three Doubles and an Integer; assignment
''' copies every field, nested records included.
''' </summary>
Public Structure NetworkDictionary
    Public pathPosition As Long
    Public ad As PartitionContext
    Public containerSet As PartitionContext
    Public ae As Double
    Public af As Double
    Public ag As Integer
    Public uriCache As Double
End Structure
