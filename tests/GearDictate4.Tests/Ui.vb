Imports System.Reflection

''' <summary>What the tests do to the program's windows as a user would: call a private handler, find a button, wait.</summary>
Friend Module Ui

    ''' <summary>Calls the private instance method name of target that takes as many arguments as given.</summary>
    Friend Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Instance).First(Function(m) m.Name = name AndAlso m.GetParameters().Length = args.Length).Invoke(target, args)
    End Function

    ''' <summary>The button below c named button or labelled with it (without its "&amp;"), or Nothing.</summary>
    Friend Function FindButton(ByVal c As Control, ByVal button As String) As Button
        For Each child As Control In c.Controls
            If TypeOf child Is Button AndAlso (child.Name = button OrElse child.Text.Replace("&", "") = button) Then Return child
            Dim inner As Button = FindButton(child, button)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>Pumps the UI thread until the condition holds (at most the given seconds).</summary>
    Friend Function Pump(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 3) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return condition()
    End Function

End Module
