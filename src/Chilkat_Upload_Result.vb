' Result codes that ChilkatFTP_Uploadfile returns for one upload attempt.
Imports Chilkat

Public Enum Chilkat_Upload_Result
    empty
    sourcenotfound
    success
    existing
    [error]
End Enum
