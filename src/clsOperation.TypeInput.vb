' Gives clsOperation a nested enumeration with the fixed codes 0, 1 and 2.
Partial Class clsOperation

    Enum TypeInput
        NoData = 1
        StringData = 2
        AnyData = 0
    End Enum

End Class
