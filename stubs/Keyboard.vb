' Stand-in for the three Keyboard members of Visual Basic's runtime that NumLockOn reads:
' off Windows the runtime answers NumLock, CapsLock and ScrollLock with a constant False.
' These read the lock bit from user32's GetKeyState, as Windows' own runtime does; here
' user32 is the stand-in stubs/user32.c. Compiled in only when not building on Windows.

Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property Keyboard As New LockKeys

        Friend Class LockKeys

            Private Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Short

            Public ReadOnly Property NumLock As Boolean
                Get
                    Return (GetKeyState(Keys.NumLock) And 1) = 1
                End Get
            End Property

            Public ReadOnly Property CapsLock As Boolean
                Get
                    Return (GetKeyState(Keys.CapsLock) And 1) = 1
                End Get
            End Property

            Public ReadOnly Property ScrollLock As Boolean
                Get
                    Return (GetKeyState(Keys.Scroll) And 1) = 1
                End Get
            End Property
        End Class
    End Class
End Namespace
