' Fills the static fields of a delegate type with delegates bound to methods found by metadata
' token. Tokens are resolved in the assembly's manifest module, which the shared constructor
' stores in TargetModule before BindTypeMembers can run.
Namespace ObfuscatorRuntime
    Friend Class TypeMemberBinder

        Friend Shared TargetModule As System.Reflection.Module

        Public Sub New()
            dZtp23F8KiCg07fPRXE.HYC2o9FnwceaC7OVG5s.umnG07TzEW6Rq()
        End Sub

        Shared Sub New()
            StringDecoding.StringTableDecoder.Initialize()
            YBG33KFZsPG6pYJPjKn.gdT0f0Fby6YUMVwVwys.kLjw4iIsCLsZtxc4lksN0j()
            dZtp23F8KiCg07fPRXE.HYC2o9FnwceaC7OVG5s.umnG07TzEW6Rq()
            TargetModule = GetType(TypeMemberBinder).Assembly.ManifestModule
        End Sub

        Friend Shared Sub BindTypeMembers(ByVal typemdt As Integer)
            ' Adding 0x02000000 turns a row number into a TypeDef token: row 5 gives 0x02000005.
            Dim typeObj As System.Type = TargetModule.ResolveType(&H2000000 + typemdt)

            Dim arrfield As System.Reflection.FieldInfo() = typeObj.GetFields()
            For i As Integer = 0 To arrfield.Length - 1
                Dim field As System.Reflection.FieldInfo = arrfield(i)
                ' A field token such as 0x04000003 plus 0x06000000 gives 0x0A000003, a MemberRef
                ' token that is resolved as the target method.
                Dim method As System.Reflection.MethodInfo = CType(TargetModule.ResolveMethod(field.MetadataToken + &H6000000), System.Reflection.MethodInfo)

                ' The fields must be static, since SetValue gets no instance, and typeObj must be
                ' a delegate type for CreateDelegate to accept it.
                field.SetValue(Nothing, System.Delegate.CreateDelegate(typeObj, method))
            Next
        End Sub

    End Class
End Namespace
