' Holds one resource string, loaded when the module initializes, in a private field.
Imports ResourceStrings

Namespace Bootstrap
    Module StartupState

        Private startupValue As String = StringResources.GetString(31832)

    End Module

End Namespace
