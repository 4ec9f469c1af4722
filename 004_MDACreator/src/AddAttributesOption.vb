''' <summary>
''' Four attribute-adding modes with fixed values 0 through 3.
''' </summary>
Public Enum AddAttributesOption
  NoAttributes = 0
  AllQualifyingAttributes = 1
  PromptAttributes = 2
  ForceAttributes = 3
End Enum
