' Holds unsigned 32-bit codes for use elsewhere in the assembly; each name is the constant's own
' value in decimal, so Code4864 is &H1300 because 1×4096 + 3×256 = 4864. Nothing is computed here,
' so callers compare against or pass these values directly.
Namespace WinConstants
Friend Class ConstantTable
    Public Const Code4864 As UInteger = &H1300
    Public Const Code4866 As UInteger = &H1302
    Public Const Code4867 As UInteger = &H1303
    Public Const Code4868 As UInteger = &H1304
    Public Const Code4869 As UInteger = &H1305
    ''' <summary>
    ''' Entries are not in numeric order: Code4960 (&amp;H1360, 4864 + 96) sits among the &amp;H130x
    ''' values, so check the whole list before adding a code.
    ''' </summary>
    Public Const Code4960 As UInteger = &H1360
    Public Const Code4870 As UInteger = &H1306
    Public Const Code4961 As UInteger = &H1361
    Public Const Code4871 As UInteger = &H1307
    Public Const Code4962 As UInteger = &H1362
    Public Const Code4872 As UInteger = &H1308
    Public Const Code4873 As UInteger = &H1309
    Public Const Code4880 As UInteger = &H1310
    Public Const Code4881 As UInteger = &H1311
    Public Const Code4882 As UInteger = &H1312
    Public Const Code4883 As UInteger = &H1313
    Public Const Code4884 As UInteger = &H1314
    Public Const Code4928 As UInteger = &H1340
    Public Const Code4929 As UInteger = &H1341
    Public Const Code4930 As UInteger = &H1342
    Public Const Code4931 As UInteger = &H1343
    Public Const Code4932 As UInteger = &H1344
    Public Const Code4933 As UInteger = &H1345
    Public Const Code4934 As UInteger = &H1346
    Public Const Code4935 As UInteger = &H1347
    Public Const Code4936 As UInteger = &H1348
    Public Const Code4937 As UInteger = &H1349
    Public Const Code4944 As UInteger = &H1350
    Public Const Code4945 As UInteger = &H1351
    Public Const Code4946 As UInteger = &H1352
    Public Const Code4947 As UInteger = &H1353
    ''' <summary>
    ''' The last four codes fall outside the &amp;H13xx range; for example, &amp;H101F is 4096 + 31
    ''' = 4127.
    ''' </summary>
    Public Const Code4096 As UInteger = &H1000
    Public Const Code4127 As UInteger = &H101F
    Public Const Code4608 As UInteger = &H1200
    Public Const Code4615 As UInteger = &H1207
End Class
End Namespace
