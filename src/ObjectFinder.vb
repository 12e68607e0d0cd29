''' <summary>
''' Creates forms of this program by their type name (used to embed the settings pages).
''' </summary>
Public Class ObjectFinder

    ''' <summary>
    ''' Creates a new instance of the form class SynoNor.&lt;formName&gt; of this assembly. The name
    ''' must match exactly (also in case); otherwise an exception is thrown, so the caller can
    ''' look for the right spelling itself. An error in the form's constructor is passed on as it
    ''' is, so its message reaches the caller's report.
    ''' </summary>
    Public Shared Function CreateForm(formName As String) As Form
        Dim typ As Type = System.Reflection.Assembly.GetExecutingAssembly().GetType("SynoNor." & formName, False, False)
        If typ Is Nothing OrElse Not GetType(Form).IsAssignableFrom(typ) OrElse typ.IsAbstract Then
            Throw New ArgumentException("Kein Formular mit dem Namen '" & formName & "' vorhanden.")
        End If
        Try
            Return CType(Activator.CreateInstance(typ), Form)
        Catch ex As System.Reflection.TargetInvocationException When ex.InnerException IsNot Nothing
            Throw ex.InnerException
        End Try
    End Function

End Class
