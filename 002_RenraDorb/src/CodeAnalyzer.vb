Imports System.Reflection
Imports System.Reflection.Emit

''' <summary>
''' Stateless instance front for the ReferenceManager module: each method forwards its three
''' arguments unchanged to the ReferenceManager function of the same name and returns that result,
''' so callers can use the calculations through an object.
''' </summary>
Public Class GroupScope
    Public Function DeleteStub(ByVal FirstAngle As Double, ByVal SecondAngle As Double, ByVal ObliqueSides As Integer) As Double
        Return ReferenceManager.DeleteStub(FirstAngle, SecondAngle, ObliqueSides)
    End Function
    Public Function SelectSolution(ByVal FirstAngle As Double, ByVal SecondAngle As Double, ByVal ObliqueSides As Integer) As Double
        Return ReferenceManager.SelectSolution(FirstAngle, SecondAngle, ObliqueSides)
    End Function
    Public Function CloseOptions(ByVal FirstAngle As Double, ByVal SecondAngle As Double, ByVal ObliqueSides As Integer) As Double
        Return ReferenceManager.CloseOptions(FirstAngle, SecondAngle, ObliqueSides)
    End Function
    Public Function CheckPath(ByVal FirstAngle As Double, ByVal SecondAngle As Double, ByVal ObliqueSides As Integer) As Double
        Return ReferenceManager.CheckPath(FirstAngle, SecondAngle, ObliqueSides)
    End Function
End Class

Public Class PartitionList
    Public Function DeleteStub(ByRef RegularSides As List(Of BookmarkProvider), ByVal ObliqueSides As Integer, ByVal Tolerance As Double) As Integer
        Return SymbolManager.DeleteStub(RegularSides, ObliqueSides, Tolerance)
    End Function
    ''' <summary>
    ''' Same forwarding as the List overload above. RegularSides is ByRef, so the SymbolManager
    ''' routine can replace the caller's array.
    ''' </summary>
    Public Function DeleteStub(ByRef RegularSides() As Double, ByVal ObliqueSides As Integer, ByVal Tolerance As Double) As Integer
        Return SymbolManager.DeleteStub(RegularSides, ObliqueSides, Tolerance)
    End Function
    Public Sub DeleteStub(ByRef RegularSides As List(Of BookmarkProvider), ByVal ObliqueSides As Integer, ByVal MaxAngle As Integer)
        SymbolManager.DeleteStub(RegularSides, ObliqueSides, MaxAngle)
    End Sub
    Public Sub SelectSolution(ByRef RegularSides As List(Of BookmarkProvider), ByVal ObliqueSides As Integer, ByVal MaxAngle As Integer)
        SymbolManager.SelectSolution(RegularSides, ObliqueSides, MaxAngle)
    End Sub
    Public Function DeleteStub(ByVal RegularSides As Double, ByVal NumberOfDecimals As Integer) As String
        Return SymbolManager.DeleteStub(RegularSides, NumberOfDecimals)
    End Function
    ''' <summary>
    ''' The four-Double overload forwards to SymbolManager.aaq, while aaj below forwards to
    ''' SymbolManager.DeleteStub, so the names here do not match the names of the routines they
    ''' reach.
    ''' </summary>
    Public Function DeleteStub(ByVal ObliqueSides As Double, ByVal MaxAngle As Double, ByVal StateName As Double, ByVal Tolerance As Double) As Double
        Return SymbolManager.aaq(ObliqueSides, MaxAngle, StateName, Tolerance)
    End Function
    Public Function aaj(ByVal ObliqueSides As Double, ByVal MaxAngle As Double, ByVal StateName As Double, ByVal Tolerance As Double) As Decimal
        Return SymbolManager.DeleteStub(ObliqueSides, MaxAngle, StateName, Tolerance)
    End Function
End Class

''' <summary>
''' The constructor configures a RijndaelManaged instance held in secured64Bit. One is created per
''' PackageTable and is kept nowhere else in the shown code.
''' </summary>
Public NotInheritable Class PackageTable
    Dim secured64Bit As New System.Security.Cryptography.RijndaelManaged
    Sub New(ByVal Filename As String)
        Dim First64 As String = ConfigQueue.DeleteStub(Filename, BookmarkManager.DeleteStub(1120), BookmarkManager.DeleteStub(1124))
        AssemblyDesigner.DeleteStub(secured64Bit, BookmarkManager.DeleteStub(1128))
        Builder.DeleteStub(secured64Bit, BookmarkManager.DeleteStub(1132))
        LineSet.DeleteStub(secured64Bit, ToolbarStream.DeleteStub(LineHelper.DeleteStub(), First64))
        ' The last step casts a looked-up integer to CipherMode. An integer outside the enum's
        ' defined values would still cast, because VB enum casts are not range-checked.
        CommandStream.DeleteStub(secured64Bit, CType(BookmarkManager.DeleteStub(1136), System.Security.Cryptography.CipherMode))
    End Sub
End Class

''' <summary>
''' Builds delegates at run time: it resolves metadata tokens against this assembly's first module
''' and fills static fields with DynamicMethod-backed delegates that call a constructor.
''' </summary>
Friend Class DatabaseContext
    Private Shared ReadOnly UserAttribute As Integer
    Private Shared ReadOnly ChangeStamp As Integer
    Private Shared ReadOnly Semaphore As Integer
    Private Shared ReadOnly SignatureCheck As Integer
    Private Shared ReadOnly LineInitialized As Integer
    Private Shared ReadOnly CategorySet As Integer
    Private Shared ReadOnly HandlerSet As Integer
    Private Shared ReadOnly CaptionDisposed As Integer
    Private Shared ReadOnly FilterCollection As Integer
    Private Shared ReadOnly UserDataCount As Integer
    Private Shared ReadOnly CodeModule As System.ModuleHandle

    ''' <summary>
    ''' GetType(MulticastDelegate) never yields Nothing, so this branch always runs and CodeModule
    ''' is set before any call to DeleteStub. It captures the handle of module 0 of the executing
    ''' assembly.
    ''' </summary>
    Shared Sub New()
        If GetType(MulticastDelegate) IsNot Nothing Then
            CodeModule = System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).ModuleHandle
        End If
    End Sub

    ''' <summary>
    ''' Takes three metadata tokens. _delegate names the delegate type whose static non-public
    ''' fields get filled, and MyType names the constructor to wrap. ctor is a type token used as
    ''' the generic context for resolving MyType, except that the sentinel &amp;HFFFFFF means no
    ''' context is used. Token-resolution failures, or a resolved method that is not a constructor,
    ''' propagate to the caller, while failures for a single field are swallowed.
    ''' </summary>
    Public Shared Sub DeleteStub(ByVal _delegate As Integer, ByVal MyType As Integer, ByVal ctor As Integer)
        Dim [myClass] As Type
        Dim myCtor As ConstructorInfo
        Try
            'ziskam info o tride
            [myClass] = Type.GetTypeFromHandle(CodeModule.ResolveTypeHandle(_delegate))
            'ziskam informaci o ctoru
            Dim minfo As MethodBase
            ' The sentinel is compared against the raw token value, so a real token equal to
            ' &HFFFFFF would be treated as "no context".
            If ctor = &HFFFFFF Then
                minfo = MethodBase.GetMethodFromHandle(CodeModule.ResolveMethodHandle(MyType))
            Else
                minfo = MethodBase.GetMethodFromHandle(CodeModule.ResolveMethodHandle(MyType), CodeModule.ResolveTypeHandle(ctor))
            End If
            ' CType throws InvalidCastException if the token resolved to an ordinary method rather
            ' than a constructor. The Catch block rethrows it.
            myCtor = CType(minfo, ConstructorInfo)
        Catch
            'nenasel jsem => koncim
            Throw
        End Try
        ' Every matching field receives the same constructor wrapper. If the type has no static
        ' non-public fields, the loop does nothing and no error is raised.
        For Each fld As FieldInfo In [myClass].GetFields(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.GetField)
            Try
                'ziskam jeji parametry, pro predani tridam
                Dim pm As System.Reflection.ParameterInfo() = myCtor.GetParameters
                ' The dynamic method's parameter list copies the constructor's parameter types in
                ' order, so the delegate must have exactly that signature and return the
                ' constructor's declaring type.
                Dim pc As Integer = pm.Length
                Dim ptr As Type() = New Type(pc - 1) {}
                For i As Integer = 0 To pc - 1
                    ptr(i) = pm(i).ParameterType
                Next
                'vyrobim dynamicku metdodu
                Dim dm As New DynamicMethod(String.Empty, myCtor.DeclaringType, ptr, [myClass], True)
                'metoda bude fungovat kakoby byla soucasti tridy
                Dim ilgen As ILGenerator = dm.GetILGenerator()
                'vasadim kod
                If pc > 0 Then ilgen.Emit(OpCodes.Ldarg_0)
                ' Arguments 0 to 3 have short opcodes, and later ones use Ldarg_S with a byte
                ' index. For example, with pc = 5 the IL is Ldarg_0, Ldarg_1, Ldarg_2, Ldarg_3,
                ' Ldarg_S 4, then Newobj. CByte limits this path to 256 arguments; more would
                ' raise OverflowException, which the field's Catch swallows.
                If pc > 1 Then ilgen.Emit(OpCodes.Ldarg_1)
                If pc > 2 Then ilgen.Emit(OpCodes.Ldarg_2)
                If pc > 3 Then ilgen.Emit(OpCodes.Ldarg_3)
                If pc > 4 Then
                    For k As Integer = 4 To pc - 1
                        ilgen.Emit(OpCodes.Ldarg_S, CByte(k))
                    Next
                End If
                'volani konstruktoru a naplneni nove tridy udaji
                ilgen.Emit(OpCodes.Newobj, myCtor)
                ilgen.Emit(OpCodes.Ret)
                ' CreateDelegate throws if [myClass]'s Invoke signature does not match the dynamic
                ' method. The Catch then leaves this field unset and the loop moves to the next
                ' one.
                Dim dlg As [Delegate] = dm.CreateDelegate([myClass])
                fld.SetValue(Nothing, dlg)
            Catch
                'pokud se tohle nepodarilo
            End Try
        Next
    End Sub
End Class

''' <summary>
''' Numeric routines that turn two angles and a side count into a Double. Every public entry first
''' makes sure SolutionDictionary.eo is set, trying ActionSerializer once. When it stays False, the
''' entry shows a dialog built from a new ProcessStream and returns a looked-up fallback value
''' instead of computing.
''' </summary>
Friend Module ReferenceManager
    ''' <summary>
    ''' Supplies the shared scale factor, read from BookmarkManager.zw, that SliceValue and
    ''' SegmentValue use to convert their inputs and outputs.
    ''' </summary>
    Private Function PiValue() As Double
        Dim value As Double = BookmarkManager.zw(43656)
        Return value
    End Function

    ''' <summary>
    ''' If eo is still False after the ActionSerializer attempt, it returns the looked-up fallback
    ''' without computing anything. Otherwise FirstAngle is scaled into angle, refined into x, and
    ''' the difference delta from SecondAngle forms ratio. Coefficients c1 to c7, each a nested
    ''' multiply-add in y, then feed two series in ratio: apj starts from x, and ak ends by adding
    ''' Sides scaled by PiValue.
    ''' </summary>
    Private Function SliceValue(ByVal FirstAngle As Double, ByVal SecondAngle As Double, ByVal Sides As Double, ByVal ResultType As Integer) As Double
        Dim ret As Double = BookmarkManager.zw(43664)
        If Not SolutionDictionary.eo Then
            Dim checkResult As Boolean = ActionSerializer.DeleteStub()
        End If
        If SolutionDictionary.eo Then
            Dim y, c4, c3, c2, c1, cch, sk, c7, c6, c5, x, angle, ap, apj, delta As Double
            Dim f As Double = BookmarkManager.zw(43672)
            cch = BookmarkManager.zw(43680)
            delta = SecondAngle - f
            angle = FirstAngle / (cch * BookmarkManager.zw(43688))
            sk = PluginScope.DeleteStub(angle)
            y = TemplateEditor.DeleteStub(angle)
            x = (BookmarkManager.zw(43696) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43704)) + BookmarkManager.zw(43712)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43720)) + BookmarkManager.zw(43728)
            x = x * sk * y * BookmarkManager.zw(43736) + angle
            y = TemplateEditor.DeleteStub(x)
            sk = PluginScope.DeleteStub(x)
            ap = cch / DeploymentInfo.DeleteStub(BookmarkManager.zw(43744) - BookmarkManager.zw(43752) * ActionProvider.DeleteStub(sk, BookmarkManager.zw(43760)))
            Dim ak As Double
            ' ratio divides by ap * y. With Double arithmetic a zero y gives Infinity or NaN
            ' rather than an exception, and that value flows into both results.
            Dim ratio As Double = delta / (ap * y)
            c1 = (BookmarkManager.zw(43768) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43776)) + BookmarkManager.zw(43784)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43792)) - BookmarkManager.zw(43800)
            c1 = c1 * ActionProvider.DeleteStub(y, BookmarkManager.zw(43808)) + BookmarkManager.zw(43816)
            c2 = (BookmarkManager.zw(43824) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43832)) + BookmarkManager.zw(43840)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43848)) - BookmarkManager.zw(43856)
            c2 = c2 * ActionProvider.DeleteStub(y, BookmarkManager.zw(43864)) + BookmarkManager.zw(43872)
            c3 = (BookmarkManager.zw(43880) - BookmarkManager.zw(43888) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43896))) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43904)) + BookmarkManager.zw(43912)
            c3 = c3 * ActionProvider.DeleteStub(y, BookmarkManager.zw(43920)) + BookmarkManager.zw(43928)
            c4 = (BookmarkManager.zw(43936) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43944)) + BookmarkManager.zw(43952)) * sk * y
            c5 = (BookmarkManager.zw(43960) - BookmarkManager.zw(43968) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43976))) * ActionProvider.DeleteStub(y, BookmarkManager.zw(43984)) - BookmarkManager.zw(43992)
            c6 = (BookmarkManager.zw(44000) - BookmarkManager.zw(44008) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44016))) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44024)) - BookmarkManager.zw(44032)
            c6 = c6 * ActionProvider.DeleteStub(y, BookmarkManager.zw(44040)) + BookmarkManager.zw(44048)
            c7 = (BookmarkManager.zw(44056) - BookmarkManager.zw(44064) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44072))) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44080))
            c7 -= BookmarkManager.zw(44088)
            apj = x + (((c1 * ActionProvider.DeleteStub(ratio, BookmarkManager.zw(44096)) - c2) * ActionProvider.DeleteStub(ratio, BookmarkManager.zw(44104)) + c3) * ActionProvider.DeleteStub(ratio, BookmarkManager.zw(44112)) - BookmarkManager.zw(44120)) * ActionProvider.DeleteStub(ratio, BookmarkManager.zw(44128)) * c4
            ak = (((c5 * ActionProvider.DeleteStub(ratio, BookmarkManager.zw(44136)) + c6) * ActionProvider.DeleteStub(ratio, BookmarkManager.zw(44144)) + c7) * ActionProvider.DeleteStub(ratio, BookmarkManager.zw(44152)) + BookmarkManager.zw(44160)) * ratio + Sides / BookmarkManager.zw(44168) * PiValue()
            If ResultType = BookmarkManager.DeleteStub(44176) Then
                ret = apj * BookmarkManager.zw(44180) / PiValue()
            End If
            If ResultType = BookmarkManager.DeleteStub(44188) Then
                ret = ak * BookmarkManager.zw(44192) / PiValue()
            End If
        Else
            Dim answer As DialogResult = GroupStack.DeleteStub(New ProcessStream())
            ret = BookmarkManager.zw(44200)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Uses the same eo gate and fallback as SliceValue. Both angle inputs, with Sides subtracted
    ''' from SecondAngle first, are scaled by PiValue into arr. y and sk are taken from one of those
    ''' entries. Polynomial coefficients p1 to p4 and q1 to q3 in y then build resultA and resultB.
    ''' </summary>
    Private Function SegmentValue(ByVal FirstAngle As Double, ByVal SecondAngle As Double, ByVal Sides As Double, ByVal ResultType As Integer) As Double
        Dim y, p4, p3, p2, p1, scale, sk, q3, q2, q1 As Double
        Dim arr() As Double
        Dim ret As Double = BookmarkManager.zw(44208)
        ' The upper bound is the looked-up count minus one, so arr has exactly that many elements.
        ' Each index used below must be smaller than that count, or an IndexOutOfRangeException is
        ' thrown.
        arr = New Double(BookmarkManager.DeleteStub(44216) - 1) {}
        If Not SolutionDictionary.eo Then
            Dim checkResult As Boolean = ActionSerializer.DeleteStub()
        End If
        If SolutionDictionary.eo Then
            Dim ratio, resultA, resultB As Double
            Dim offset As Double = BookmarkManager.zw(44220)
            scale = BookmarkManager.zw(44228)
            arr(BookmarkManager.DeleteStub(44236)) = (SecondAngle - Sides) / BookmarkManager.zw(44240) * PiValue()
            arr(BookmarkManager.DeleteStub(44248)) = FirstAngle / BookmarkManager.zw(44252) * PiValue()
            y = TemplateEditor.DeleteStub(arr(BookmarkManager.DeleteStub(44260)))
            sk = PluginScope.DeleteStub(arr(BookmarkManager.DeleteStub(44264)))
            p1 = ((BookmarkManager.zw(44268) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44276)) - BookmarkManager.zw(44284)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44292)) + BookmarkManager.zw(44300)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44308))
            p2 = ((BookmarkManager.zw(44316) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44324)) + BookmarkManager.zw(44332)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44340)) - BookmarkManager.zw(44348)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44356)) + BookmarkManager.zw(44364)
            p3 = ((BookmarkManager.zw(44372) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44380)) + BookmarkManager.zw(44388)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44396)) + BookmarkManager.zw(44404)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44412)) - BookmarkManager.zw(44420)
            p4 = ((BookmarkManager.zw(44428) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44436)) - BookmarkManager.zw(44444)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44452)) + BookmarkManager.zw(44460)) * scale * BookmarkManager.zw(44468)
            ' ratio depends only on sk and scale, and it multiplies both results. A zero from
            ' DeploymentInfo.DeleteStub makes it Infinity under Double division.
            ratio = scale / DeploymentInfo.DeleteStub(BookmarkManager.zw(44476) - BookmarkManager.zw(44484) * ActionProvider.DeleteStub(sk, BookmarkManager.zw(44492)))
            q1 = ((BookmarkManager.zw(44500) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44508)) - BookmarkManager.zw(44516)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44524)) + BookmarkManager.zw(44532)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44540)) - BookmarkManager.zw(44548)
            q2 = ((BookmarkManager.zw(44556) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44564)) + BookmarkManager.zw(44572)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44580)) - BookmarkManager.zw(44588)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44596)) + BookmarkManager.zw(44604)
            q3 = (BookmarkManager.zw(44612) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44620)) + BookmarkManager.zw(44628)) * ActionProvider.DeleteStub(y, BookmarkManager.zw(44636)) - BookmarkManager.zw(44644)
            resultA = ((((p1 * ActionProvider.DeleteStub(arr(BookmarkManager.DeleteStub(44652)), BookmarkManager.zw(44656)) + p2) * ActionProvider.DeleteStub(arr(BookmarkManager.DeleteStub(44664)), BookmarkManager.zw(44668)) + p3) * ActionProvider.DeleteStub(arr(BookmarkManager.DeleteStub(44676)), BookmarkManager.zw(44680)) + BookmarkManager.zw(44688)) * ActionProvider.DeleteStub(arr(BookmarkManager.DeleteStub(44696)), BookmarkManager.zw(44700)) * ratio - p4) * y * sk
            ' The linear term scale times an arr entry is added after the nested product. Without
            ' it resultA would carry only the y * sk-weighted part.
            resultA += scale * BookmarkManager.zw(44708) * arr(BookmarkManager.DeleteStub(44716))
            resultB = (((q1 * ActionProvider.DeleteStub(arr(BookmarkManager.DeleteStub(44720)), BookmarkManager.zw(44724)) + q2) * ActionProvider.DeleteStub(arr(BookmarkManager.DeleteStub(44732)), BookmarkManager.zw(44736)) + q3) * ActionProvider.DeleteStub(arr(BookmarkManager.DeleteStub(44744)), BookmarkManager.zw(44748)) + BookmarkManager.zw(44756)) * arr(BookmarkManager.DeleteStub(44764)) * ratio * y
            resultB += offset
            If ResultType = BookmarkManager.DeleteStub(44768) Then
                ret = resultA
            End If
            If ResultType = BookmarkManager.DeleteStub(44772) Then
                ret = resultB
            End If
        Else
            Dim answer As DialogResult = GroupStack.DeleteStub(New ProcessStream())
            ret = BookmarkManager.zw(44776)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' A linear map from Sides to an integer: subtract a looked-up offset, multiply by a looked-up
    ''' step, then add a base. Each extra side moves the result by the step. VB's checked Integer
    ''' arithmetic raises OverflowException if the product overflows.
    ''' </summary>
    Private Function SideFactor(ByVal Sides As Integer) As Integer
        Dim result As Integer = (Sides - BookmarkManager.DeleteStub(44784)) * BookmarkManager.DeleteStub(44788) + BookmarkManager.DeleteStub(44792)
        Return result
    End Function

    ''' <summary>
    ''' The eo check here repeats the one inside SegmentValue. Once eo is True, the inner check is
    ''' skipped and only the computation runs. The Integer from SideFactor widens to the Double
    ''' Sides parameter.
    ''' </summary>
    Public Function DeleteStub(ByVal FirstAngle As Double, ByVal SecondAngle As Double, ByVal ObliqueSides As Integer) As Double
        If Not SolutionDictionary.eo Then
            Dim checkResult As Boolean = ActionSerializer.DeleteStub()
        End If
        Dim ret As Double
        If SolutionDictionary.eo Then
            Dim num As Integer = SideFactor(ObliqueSides)
            ret = SegmentValue(FirstAngle, SecondAngle, num, BookmarkManager.DeleteStub(44796))
        Else
            Dim answer As DialogResult = GroupStack.DeleteStub(New ProcessStream())
            ret = BookmarkManager.zw(44800)
        End If
        Return ret
    End Function

    Public Function SelectSolution(ByVal FirstAngle As Double, ByVal SecondAngle As Double, ByVal ObliqueSides As Integer) As Double
        If Not SolutionDictionary.eo Then
            Dim checkResult As Boolean = ActionSerializer.DeleteStub()
        End If
        Dim ret As Double
        If SolutionDictionary.eo Then
            Dim num As Integer = SideFactor(ObliqueSides)
            ' The result is SegmentValue's selected output plus ObliqueSides times a looked-up
            ' integer, so the offset grows linearly with the side count.
            ret = SegmentValue(FirstAngle, SecondAngle, num, BookmarkManager.DeleteStub(44808)) + ObliqueSides * BookmarkManager.DeleteStub(44812)
        Else
            Dim answer As DialogResult = GroupStack.DeleteStub(New ProcessStream())
            ret = BookmarkManager.zw(44816)
        End If
        Return ret
    End Function

    Public Function CloseOptions(ByVal FirstAngle As Double, ByVal SecondAngle As Double, ByVal ObliqueSides As Integer) As Double
        If Not SolutionDictionary.eo Then
            Dim checkResult As Boolean = ActionSerializer.DeleteStub()
        End If
        Dim ret As Double
        If SolutionDictionary.eo Then
            Dim num As Integer = SideFactor(ObliqueSides)
            ' SecondAngle is ByVal, so this shift by ObliqueSides times a looked-up integer
            ' changes only the local copy before SliceValue uses it as its second angle.
            SecondAngle -= ObliqueSides * BookmarkManager.DeleteStub(44824)
            ret = SliceValue(FirstAngle, SecondAngle, num, BookmarkManager.DeleteStub(44828))
        Else
            Dim answer As DialogResult = GroupStack.DeleteStub(New ProcessStream())
            ret = BookmarkManager.zw(44832)
        End If
        Return ret
    End Function

    Public Function CheckPath(ByVal FirstAngle As Double, ByVal SecondAngle As Double, ByVal ObliqueSides As Integer) As Double
        If Not SolutionDictionary.eo Then
            Dim checkResult As Boolean = ActionSerializer.DeleteStub()
        End If
        Dim ret As Double
        If SolutionDictionary.eo Then
            Dim num As Integer = SideFactor(ObliqueSides)
            ' The shift is the same as in CloseOptions. Only the selector passed to SliceValue
            ' differs, so the two functions return the two different series for the same inputs.
            SecondAngle -= ObliqueSides * BookmarkManager.DeleteStub(44840)
            ret = SliceValue(FirstAngle, SecondAngle, num, BookmarkManager.DeleteStub(44844))
        Else
            Dim answer As DialogResult = GroupStack.DeleteStub(New ProcessStream())
            ret = BookmarkManager.zw(44848)
        End If
        Return ret
    End Function
End Module

''' <summary>
''' A field-only record with no behaviour. Its seven ToolboxType fields let instances reference one
''' another, and nothing in this class checks for Nothing or for cycles.
''' </summary>
Friend Class ToolboxType
    Friend Slope As BookmarkProvider
    Friend FilterType As BookmarkProvider
    Friend Precision As BookmarkProvider
    Friend Scale As BookmarkProvider
    Friend Priority As Double
    Friend Funkce As FunctionHelper
    Friend Db As TreeNodeList
    Friend Cp As Integer
    Friend Je As Integer
    Friend Cj As Integer
    Friend Cnj As Integer
    Friend Ps As ToolboxType
    Friend Ds As ToolboxType
    Friend FunctionType As ToolboxType
    Friend DifferenceType As ToolboxType
    Friend ActivatorType As ToolboxType
    Friend RenderingStrategy As ToolboxType
    Friend IfcType As ToolboxType
End Class

Public Class ControlEventArgs
    Implements System.Collections.Generic.IComparer(Of ClientToken)

    ''' <summary>
    ''' Result is node2 minus node1 on cl.lineInitialized, the reverse of the usual order. It is
    ''' then tested against two looked-up thresholds, and one of three looked-up integers is
    ''' returned. A Nothing node or cl throws NullReferenceException.
    ''' </summary>
    Public Function Compare(ByVal node1 As ClientToken, ByVal node2 As ClientToken) As Integer Implements System.Collections.Generic.IComparer(Of ClientToken).Compare

        Dim Result As Double = node2.cl.lineInitialized - node1.cl.lineInitialized

        If Result > BookmarkManager.zw(55236) Then
            Return BookmarkManager.DeleteStub(55244)
        End If
        If Result < BookmarkManager.zw(55248) Then
            Return BookmarkManager.DeleteStub(55256)
        End If
        Return BookmarkManager.DeleteStub(55260)
    End Function
End Class

''' <summary>
''' A link node: Position and Element hold the payload, and the two DockingPaneInvoker fields hold
''' references to other nodes.
''' </summary>
Friend Class DockingPaneInvoker
    Friend Position As Integer
    Friend Element As BookmarkProvider
    Friend _elmsp As DockingPaneInvoker
    Friend CPPSharedPtr As DockingPaneInvoker
End Class

''' <summary>
''' An Exception subtype that carries only a message, passed unchanged to the base Exception
''' constructor.
''' </summary>
Friend Class DomainSerializer : Inherits Exception
    Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
