' Declares an empty attribute that is not inherited and may be applied once to a method,
' constructor, class, enum or delegate.
Imports RichEdit
Namespace Global.System.Runtime.CompilerServices
<System.AttributeUsage(System.AttributeTargets.Method Or _
  System.AttributeTargets.Constructor Or _
  System.AttributeTargets.Class Or _
  System.AttributeTargets.Enum Or _
  System.AttributeTargets.Delegate, _
  Inherited:=False, AllowMultiple:=False)> _
Public NotInheritable Class SuppressIldasmAttribute
    Inherits Attribute
End Class

End Namespace
