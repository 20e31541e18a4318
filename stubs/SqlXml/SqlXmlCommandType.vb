' Stand-in for SQLXML's SqlXmlCommandType: the two kinds of command that the program runs.
Public Enum SqlXmlCommandType
    Sql
    XPath
End Enum
