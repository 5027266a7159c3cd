''' <summary>
''' Lets an implementer react to a tab hit through its TabHit method.
''' </summary>
Public Interface INeedsTabHint
    Sub TabHit()
End Interface
