''' <summary>
''' Writer of the distribution file (.shd) that shk-dst.exe shows (Results > Distribution).
''' Its format and body belong to the Distribution issue (issue 8) and are not written yet: until
''' then nothing is written and ierr is nonzero, so the menu shows errMsgShdOut.
''' </summary>
Module Mdl_Shkgrp_filout

    Friend Sub Shkgrp_filout(ByVal shdFile As String, ByVal inData As DefinitionInputData.MS3InputData, _
                             ByVal outData As DefinitionOutput.MS3Output, ByRef ierr As Integer)
        ierr = 1
    End Sub

End Module
