Partial Module publicEvents

#Region "Must be Global for Sharing"

#End Region

#Region "PreviouslyGlobal, Now Shared"


#End Region

End Module
