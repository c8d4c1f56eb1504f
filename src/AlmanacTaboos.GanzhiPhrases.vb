' Looks up a fixed phrase for a two-character sexagenary (ganzhi) name and returns it. The 60
' listed names each map to a string of the form 的呼, then one or two ganzhi names joined by 、, then
' 人. Any other input gets an empty string.
Partial Module AlmanacTaboos
   Public Function GetGanzhiPhrase(ByVal ganzhi As String) As String
      Dim strRet As String
      ' Matching is an exact whole-string comparison with no trimming. A padded value such as "
      ' 甲子" or a single character therefore falls through to Case Else.
      Select Case ganzhi

         ' For example, 甲子 returns 的呼辛丑人. A named ganzhi can recur across keys: 辛丑 is also
         ' returned for 癸酉 and 庚戌.
         Case "甲子" : strRet = "的呼辛丑人"
         Case "乙丑" : strRet = "的呼辛巳人"
         Case "丙寅" : strRet = "的呼丙午人"
         ' When there are two names, 、 joins them, as in 的呼甲午、甲戌人.
         Case "丁卯" : strRet = "的呼甲午、甲戌人"
         Case "戊辰" : strRet = "的呼癸酉、癸未人"
         Case "己巳" : strRet = "的呼甲辰、乙未人"
         Case "庚午" : strRet = "的呼壬戌人"
         Case "辛未" : strRet = "的呼己亥人"
         Case "壬申" : strRet = "的呼丁巳人"
         Case "癸酉" : strRet = "的呼辛丑人"
         Case "甲戌" : strRet = "的呼戊子人"
         Case "乙亥" : strRet = "的呼乙未人"
         Case "丙子" : strRet = "的呼丁丑人"
         Case "丁丑" : strRet = "的呼癸未人"
         Case "戊寅" : strRet = "的呼甲辰、丙午人"
         Case "己卯" : strRet = "的呼丁亥、己未人"
         Case "庚辰" : strRet = "的呼戊辰、戊戌人"
         Case "辛巳" : strRet = "的呼己未人"
         Case "壬午" : strRet = "的呼壬寅人"
         Case "癸未" : strRet = "的呼甲申人"

         Case "甲申" : strRet = "的呼壬辰人"
         Case "乙酉" : strRet = "的呼丙子人"
         Case "丙戌" : strRet = "的呼甲子人"
         Case "丁亥" : strRet = "的呼丁亥、丁巳人"
         Case "戊子" : strRet = "的呼己卯人"
         Case "己丑" : strRet = "的呼丁未人"
         Case "庚寅" : strRet = "的呼丙申人"
         Case "辛卯" : strRet = "的呼辛未人"
         Case "壬辰" : strRet = "的呼壬申人"
         Case "癸巳" : strRet = "的呼甲午人"
         Case "甲午" : strRet = "的呼辛酉、庚子人"
         Case "乙未" : strRet = "的呼丙子、丙申人"
         Case "丙申" : strRet = "的呼乙丑人"
         ' A key may name itself, as 丁酉 and 辛亥 do.
         Case "丁酉" : strRet = "的呼丁酉人"
         Case "戊戌" : strRet = "的呼癸亥人"
         Case "己亥" : strRet = "的呼辛未人"

         Case "庚子" : strRet = "的呼乙未人"
         Case "辛丑" : strRet = "的呼壬子人"
         Case "壬寅" : strRet = "的呼甲辰人"
         Case "癸卯" : strRet = "的呼丁巳、丙辰人"
         Case "甲辰" : strRet = "的呼庚辰人"
         Case "乙巳" : strRet = "的呼丙子人"
         Case "丙午" : strRet = "的呼丁巳、丁未人"
         Case "丁未" : strRet = "的呼己未人"
         Case "戊申" : strRet = "的呼庚戌人"
         Case "己酉" : strRet = "的呼庚申人"
         Case "庚戌" : strRet = "的呼辛丑人"
         Case "辛亥" : strRet = "的呼辛亥人"
         Case "壬子" : strRet = "的呼乙亥人"
         Case "癸丑" : strRet = "的呼丁亥、甲寅人"
         Case "甲寅" : strRet = "的呼癸巳、癸未人"
         Case "乙卯" : strRet = "的呼戊子、丙辰人"

         Case "丙辰" : strRet = "的呼甲辰、甲申人"
         Case "丁巳" : strRet = "的呼庚子人"
         Case "戊午" : strRet = "的呼辛未人"
         Case "己未" : strRet = "的呼丙戌人"
         Case "庚申" : strRet = "的呼辛酉、辛巳人"
         Case "辛酉" : strRet = "的呼庚辰人"
         Case "壬戌" : strRet = "的呼辛巳、辛酉人"
         Case "癸亥" : strRet = "的呼丙寅人"
         ' Callers can test for an empty result to tell that the input was not recognised.
         Case Else : strRet = ""

      End Select
      Return strRet
   End Function

End Module
