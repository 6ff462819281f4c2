' Reads and writes values under one registry root, chosen once in the constructor as the local
' machine or current user tree. Each method opens the subkey, acts on one named value and closes
' the key in a Finally block. The read methods fall back to the caller's default when the value is
' missing or an error occurs, while SetKeyValue reports errors through a CRet. GetKeyValue and
' GetKeyValue_ use CreateSubKey, so a read can create an empty key; GetKeyValueIfExist only opens
' an existing key read-only.
Imports Microsoft.Win32
Public Class CRegistry

    Public Enum eRegistryTree
        LocalMachine = 0
        CurrenUser = 1
    End Enum

    Private mvarRegistryTree As eRegistryTree = eRegistryTree.LocalMachine

    ''' <summary>
    ''' The chosen root applies to every later call on this instance.
    ''' </summary>
    Friend Sub New(ByVal lRegistryTree As eRegistryTree)
        mvarRegistryTree = lRegistryTree
    End Sub

    ''' <summary>
    ''' Returns the stored value or lObjDefaultValue. The caller cannot tell a stored value equal to
    ''' the default apart from a missing one.
    ''' </summary>
    Friend Function GetKeyValue(ByVal lStrSubKeyName As String, ByVal lStrValueName As String, ByVal lObjDefaultValue As Object) As Object

        Dim lRegistryKey As RegistryKey = Nothing

        Dim lObjRetValue As Object = Nothing

        Try

            ' Only the two enum values open a key. Any other value leaves the key as Nothing, and
            ' the default is returned.
            Select Case mvarRegistryTree
                Case eRegistryTree.LocalMachine
                    lRegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(lStrSubKeyName)
                Case eRegistryTree.CurrenUser
                    lRegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(lStrSubKeyName)
            End Select

            ' If program name is not in registry, CreateSubKey creates it

            If Not IsNothing(lRegistryKey) Then
                lObjRetValue = lRegistryKey.GetValue(lStrValueName)
            End If

        Catch ex As Exception

            lObjRetValue = lObjDefaultValue

        Finally

            If Not IsNothing(lRegistryKey) Then
                lRegistryKey.Close()
            End If

            ' GetValue returns Nothing for a missing value name, so this step turns an absent
            ' value into the default.
            If IsNothing(lObjRetValue) Then
                lObjRetValue = lObjDefaultValue
            End If

        End Try

        Return lObjRetValue

    End Function

    ''' <summary>
    ''' Works like GetKeyValue but hands the value back ByRef along with a CRet. The CRet is a
    ''' failure only when the key cannot be obtained or an exception occurs; a missing value name
    ''' yields the default without a failure.
    ''' </summary>
    Private Function GetKeyValue_(ByVal lStrSubKeyName As String, ByVal lStrValueName As String, ByRef lObjRetValue As Object, ByVal lObjDefaultValue As Object) As CRet

        Dim lRegistryKey As RegistryKey = Nothing

        Dim lRet As New CRet

        Try

            Select Case mvarRegistryTree
                Case eRegistryTree.LocalMachine
                    lRegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(lStrSubKeyName)
                Case eRegistryTree.CurrenUser
                    lRegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(lStrSubKeyName)
            End Select

            ' If program name is not in registry, CreateSubKey creates it

            If Not IsNothing(lRegistryKey) Then
                lObjRetValue = lRegistryKey.GetValue(lStrValueName)
            Else
                lObjRetValue = lObjDefaultValue
                lRet = New CRet(False, "Nie można odczytać warości: '" & lStrValueName & "' z klucza: '" & lStrSubKeyName & "'")
            End If

        Catch ex As Exception

            lObjRetValue = lObjDefaultValue

            lRet = New CRet(False, "Nie można odczytać warości: '" & lStrValueName & "' z klucza: '" & lStrSubKeyName & "'")

        Finally

            If Not IsNothing(lRegistryKey) Then
                lRegistryKey.Close()
            End If

            If IsNothing(lObjRetValue) Then
                lObjRetValue = lObjDefaultValue
            End If

        End Try

        Return lRet

    End Function

    Friend Function GetKeyValueIfExist(ByVal lStrSubKeyName As String, ByVal lStrValueName As String, ByVal lObjDefaultValue As Object) As Object

        Dim lRegistryKey As RegistryKey = Nothing

        Dim lObjRetValue As Object = Nothing

        Try

            Select Case mvarRegistryTree
                Case eRegistryTree.LocalMachine
                    ' OpenSubKey returns Nothing for a missing key instead of creating it, and the
                    ' Finally block then supplies the default.
                    lRegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(lStrSubKeyName, False)
                Case eRegistryTree.CurrenUser
                    lRegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(lStrSubKeyName, False)
            End Select

            If Not IsNothing(lRegistryKey) Then
                lObjRetValue = lRegistryKey.GetValue(lStrValueName)
            End If

        Catch ex As Exception

            lObjRetValue = lObjDefaultValue

        Finally

            If Not IsNothing(lRegistryKey) Then
                lRegistryKey.Close()
            End If

            If IsNothing(lObjRetValue) Then
                lObjRetValue = lObjDefaultValue
            End If

        End Try

        Return lObjRetValue

    End Function

    ''' <summary>
    ''' Creates the subkey when it is absent and writes the value. Failures come back as CRet(False,
    ''' exception message).
    ''' </summary>
    Friend Function SetKeyValue(ByVal lStrSubKeyName As String, ByVal lStrValueName As String, _
                                      ByVal lObjValue As Object, _
                                      Optional ByVal lValueType As RegistryValueKind = RegistryValueKind.Unknown) As CRet

        Dim lRet As New CRet

        Dim lReg As RegistryKey = Nothing

        Try

            Select Case mvarRegistryTree
                Case eRegistryTree.LocalMachine
                    lReg = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(lStrSubKeyName)
                Case eRegistryTree.CurrenUser
                    lReg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(lStrSubKeyName)
            End Select

            If Not IsNothing(lReg) Then

                ' String forces the registry string kind. Every other lValueType, including the
                ' Unknown default, lets SetValue infer the kind from the object's type; for
                ' example, an Integer is stored as a DWord.
                Select Case lValueType

                    Case RegistryValueKind.String

                        lReg.SetValue(lStrValueName, lObjValue, RegistryValueKind.String)

                    Case Else

                        lReg.SetValue(lStrValueName, lObjValue)

                End Select


            End If

        Catch ex As Exception

            lRet = New CRet(False, ex.Message)

        Finally

            If Not IsNothing(lReg) Then
                lReg.Close()
            End If

        End Try

        Return lRet

    End Function

End Class
