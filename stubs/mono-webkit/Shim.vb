' Part of the stand-in engine (see Engine.vb). Visual Basic can't declare the event
' IWebBrowser.CreateNewWindow, whose delegate returns a value, so the build runs this program to
' write mono-webkit.dll: the class Mono.WebKit.WebBrowser, an Engine that implements IWebBrowser,
' each member calling the Engine's own, and CreateNewWindow doing nothing.
Imports System.IO
Imports System.Reflection
Imports System.Reflection.Emit
Imports Mono.WebBrowser

Module Shim

    Sub Main(ByVal args As String())
        Dim folder As String = Path.GetFullPath(args(0))
        Dim ab As AssemblyBuilder = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName("mono-webkit"), AssemblyBuilderAccess.Save, folder)
        Dim mb As ModuleBuilder = ab.DefineDynamicModule("mono-webkit", "mono-webkit.dll")
        Dim tb As TypeBuilder = mb.DefineType("Mono.WebKit.WebBrowser", TypeAttributes.Public, GetType(Mono.WebKit.Engine), {GetType(IWebBrowser)})
        tb.DefineDefaultConstructor(MethodAttributes.Public)

        For Each m As MethodInfo In GetType(IWebBrowser).GetMethods()
            Dim types As Type() = m.GetParameters().Select(Function(p) p.ParameterType).ToArray()
            Dim impl As MethodBuilder = tb.DefineMethod("IWebBrowser." & m.Name, MethodAttributes.Private Or MethodAttributes.Virtual Or
                MethodAttributes.Final Or MethodAttributes.HideBySig Or MethodAttributes.NewSlot, m.ReturnType, types)
            Dim il As ILGenerator = impl.GetILGenerator()
            Dim own As MethodInfo = GetType(Mono.WebKit.Engine).GetMethod(m.Name, types)
            If own IsNot Nothing Then
                For i As Integer = 0 To types.Length
                    il.Emit(OpCodes.Ldarg, CShort(i))
                Next
                il.Emit(OpCodes.Call, own)
            End If
            il.Emit(OpCodes.Ret)
            tb.DefineMethodOverride(impl, m)
        Next

        tb.CreateType()
        ab.Save("mono-webkit.dll")
    End Sub

End Module
