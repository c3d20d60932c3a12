Imports System.Exception

''' <summary>
''' Checks a registration code against an email address by decrypting the code with a fixed AES key.
''' It then compares the uppercased text before the first comma to the uppercased email. SysEncrypt
''' and SysDecrypt build the key the same way, so text encrypted by one decrypts with the other.
''' </summary>
Module Globals

#Region "Global Variables"
    Public EmailAddress As String
    Public RegistrationCode As String
    Public bRegistered As Boolean = False


#End Region

#Region "Methods"

    Public Function CheckRC(ByVal em As String, ByVal rc As String) As Boolean
        Dim Result As String = ""
        Try
            If em = "" Or rc = "" Then
                Return False
            End If

            ' A failed decrypt returns Nothing, so ToUpper throws and the Catch returns False.
            Result = SysDecrypt(rc).ToUpper

            If Result.Contains(",") Then
                Dim p() As String = Strings.Split(Result, ",")
                If p(0) = em.ToUpper Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "Encryption"
    Public Function SysDecrypt(ByVal s As String) As String
        Dim crypt As Object

        Try
            Dim KeyCode As String = ""
            Dim strEnc As String
            ' This loop must match the one in SysEncrypt, or issued codes will not decrypt.
            For intCount = 33 To 122 Step 6
                KeyCode &= Chr(intCount)
            Next

            crypt = New clsAESV2(clsAESV2.KeySize.Bits256, KeyCode)

            strEnc = crypt.decrypt(s)
            Return strEnc
        Catch ex As Exception
            ' Errors come back as Nothing rather than an exception, so callers must check for it.
            Return Nothing
        Finally
            crypt = Nothing
        End Try

    End Function

    Public Function SysEncrypt(ByVal s As String) As String
        Dim crypt As Object

        Try
            Dim KeyCode As String = ""
            Dim strEnc As String
            For intCount = 33 To 122 Step 6
                KeyCode &= Chr(intCount)
            Next

            crypt = New clsAESV2(clsAESV2.KeySize.Bits256, KeyCode)

            strEnc = crypt.encrypt(s)
            Return strEnc
        Catch ex As Exception
            Return Nothing
        Finally
            crypt = Nothing
        End Try

    End Function

#End Region

#End Region
End Module
