' Exposes one shared ResourceManager field, IconResource, at namespace scope.
Imports System.Reflection
Imports System.Resources

Namespace CustomControls
Module modLocal
    Public IconResource As ResourceManager
End Module
End Namespace
