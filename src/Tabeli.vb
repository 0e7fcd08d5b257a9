''' <summary>
''' Turns a lookup-table code into the upper-case title shown above that table's overview, picking
''' the language from the current country setting in TekParam.Drzava. The single function first does
''' one Select Case on the code, then one country test inside the matched case, so each call makes
''' at most one such test. The country is read at call time, so a change to TekParam.Drzava affects
''' the next call with no reset needed.
''' </summary>
Module Tabeli

    ''' <summary>
    ''' Returns the overview title for a lookup-table code. An unlisted code returns Nothing, so
    ''' callers that show the result must handle that.
    ''' </summary>
    Public Function KodVoImeTabela(ByVal kod As String) As String
        ' The code must match exactly. Each case gives an Albanian title for "KS" and a Macedonian
        ' one otherwise.
        Select Case kod
            ' Worked example: kod "OrgEd" with Drzava "KS" returns the title in the next branch,
            ' while the same code with Drzava "MK" returns the title in the Else branch.
            Case "OrgEd"
                ' Only "KS" selects Albanian. Any other Drzava, including empty or Nothing, gets
                ' the Macedonian title.
                If TekParam.Drzava = "KS" Then 'Kosovo
                    ' The value is assigned to the function name, not returned with Return, so
                    ' control runs on to End Select. VB cases never fall through, so no later case
                    ' can overwrite this value.
                    KodVoImeTabela = "PASQYRE E NJESIVE ORGANIZATIVE"
                Else
                    KodVoImeTabela = "PREGLED NA ORGANIZACIONI EDINICI"
                End If 'Drzava
            ' Every case repeats the same Drzava test, so supporting another language means
            ' editing the If in each case, not one shared place.
            Case "Komint"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "PËRMBLEDHJE E KONSUMATORËT"
                Else
                    KodVoImeTabela = "PREGLED NA KOMINTENTI"
                End If 'Drzava

            ' "PodGod" and "PodMes" are separate codes with separate titles. A code that only
            ' shares a prefix with a listed one matches no case.
            Case "PodGod"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "SHQYRTIMI I PARAMTRAVE VJETORE"
                Else
                    KodVoImeTabela = "PREGLED NA GODI[NI PARAMETRI"
                End If 'Drzava

            ' The titles are fixed literals, so repeated calls with the same code and country
            ' return equal strings. Nothing is formatted or combined at run time.
            Case "Firmi"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "VËSHTRIM I KOMPANISË"
                Else
                    KodVoImeTabela = "PREGLED NA FIRMI"
                End If 'Drzava

            Case "PodMes"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "PËRMBLEDHJE Е PARAMETRAVE MUJORЕ"
                Else
                    KodVoImeTabela = "PREGLED NA MESE^NI PARAMETRI"
                End If 'Drzava

            Case "Primateli"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "SHQYRTIMI I MARRËSVE TË KONRIBUTEVE"
                Else
                    KodVoImeTabela = "PREGLED NA PRIMATELI"
                End If 'Drzava

            ' A new code needs its own Case with both branches. A case with only the "KS" branch
            ' would return Nothing for every other country.
            Case "Banki"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "SHIKO BANKËN"
                Else
                    KodVoImeTabela = "PREGLED NA BANKI"
                End If 'Drzava

            Case "Opstini"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "PASQYRË E BASHKISË"
                Else
                    KodVoImeTabela = "PREGLED NA OP[TINI"
                End If 'Drzava

            Case "Programi"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "VËSHTRIM PROGRAM"
                Else
                    KodVoImeTabela = "PREGLED NA PROGRAMI"
                End If 'Drzava

            Case "NacinPresmZ"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "PËRMLEDHJE E METODAT E LLOGARITJES"
                Else
                    KodVoImeTabela = "PREGLED NA NA^INI NA PRESMETKA"
                End If 'Drzava

            Case "Zadrski"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "PEZULLIMI PËRMBLEDHJE E"
                Else
                    KodVoImeTabela = "PREGLED NA ZADR[KI"
                End If 'Drzava

            Case "Zarab"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "PËRMBLEDHJE E TE ARDHURAVE"
                Else
                    KodVoImeTabela = "PREGLED NA ZARABOTKI"
                End If 'Drzava

            Case "StrSprema"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "RISHIKIMI I KUALIFIKIMEVE"
                Else
                    KodVoImeTabela = "PREGLED NA STRU^NA SPREMA"
                End If 'Drzava

            Case "RabMesta"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "PUNË NË SHQYRTIM"
                Else
                    KodVoImeTabela = "PREGLED NA RABOTNI MESTA"
                End If 'Drzava

            Case "Obrazovanie"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "ARSIMI RISHIKIMI"
                Else
                    KodVoImeTabela = "PREGLED NA OBRAZOVANIE"
                End If 'Drzava

            ' Case labels here are distinct. If the same label were listed twice, only the first
            ' matching Case would run and the second would never be reached.
            Case "StsRabMesto"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "RISHIKIMI I STATUSIT TEË NJË PUNE"
                Else
                    KodVoImeTabela = "PREGLED NA STATUS NA RABOTNO MESTO"
                End If 'Drzava

            Case "TipResenijaVrab"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "RISHIKIMI I LLOJET E ZGJIDHJEVE"
                Else
                    KodVoImeTabela = "PREGLED NA TIPOVI RE[ENIJA"
                End If 'Drzava

            Case "ZdravPreglVrab"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "RISHIKIMI I KONTROLLEVE SHËNDETËSORE"
                Else
                    KodVoImeTabela = "PREGLED NA ZDRAVSTVENI PREGLEDI"
                End If 'Drzava

            Case "ObukiVrab"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "RISHIKIMI I TRAJNIMIT TË PUNONJËSVE"
                Else
                    KodVoImeTabela = "PREGLED NA OBUKI NA VRABOTENI"
                End If 'Drzava

            ' This is the last listed code. A kod that reaches End Select without a match leaves
            ' the function value unassigned, which is how the Nothing result arises.
            Case "ResenijaVrab"
                If TekParam.Drzava = "KS" Then 'Kosovo
                    KodVoImeTabela = "RISHIKIMI I ZGJIDHJEVE PËR PUNONJËSIT"
                Else
                    KodVoImeTabela = "PREGLED NA RE[ENIJA ZA VRABOTENI"
                End If 'Drzava

        End Select
    End Function

End Module
