Partial Module modVI_Postavke

    ''' <summary>
    ''' The caller (linkaj_b2b_server) passes strings the code keeps hidden from a reader. By the
    ''' project's rule they are not decoded here and no working decoder is written: this hands its
    ''' argument back unchanged, so the linked-server command it builds fails and its caller's
    ''' Catch ignores that, as for any server that cannot be reached.
    ''' </summary>
    Public Function Decrypt(ByVal Tekst As String) As String
        Return Tekst
    End Function

End Module
