' Declares two generic delegate types with the same signature: each takes arguments of the first
' two type parameters and returns a value of the third.
Namespace CyroLia.c
<DebuggerDisplay("<generated method>", Type:="<generated method>")> Friend Delegate Function FunctionStream(Of userData, pathDisposed, syncObjectSet)(x As userData, y As pathDisposed) As syncObjectSet
<DebuggerDisplay("<generated method>", Type:="<generated method>")> Friend Delegate Function ConditionService(Of userData, pathDisposed, syncObjectSet)(s As userData, a As pathDisposed) As syncObjectSet
End Namespace
