Imports System.Windows.Forms

Partial Public Class DadosSPED


''' <summary>
''' Fills the combo with the adjustment codes of one state and returns nothing; no field of
''' DadosSPED is read or written. Only combo.Items is changed, so passing the control ByRef makes no
''' difference to the caller's variable here. Items are plain strings added in the order written, so
''' the index of each entry depends on every Add before it. Inserting or deleting a line shifts
''' every later index for that state, and an index stored from an earlier fill then points at a
''' different entry.
''' </summary>
Public Sub CriaTabela10Digitos(ByRef combo As ComboBox, ByVal UF As String)

    ' Clearing first makes repeated calls, for example after the user switches state, replace the
    ' list instead of appending to it. Any item that was selected before is gone after this call.
    combo.Items.Clear()
    combo.Items.Add("  <todos>  ")

    ' UF is compared as it is, with no trimming. "MG " or any state without a branch leaves only
    ' the placeholder; only MG, RJ, SP, GO, PR, DF, ES, BA, PA and PI have entries. A Nothing UF
    ' compares equal to "" under VB string equality, so it also falls through without an
    ' exception.
    If UF = "MG" Then

        ' In this branch an entry is the code, a space, a description whose leading parts are
        ' separated by "; ", and then one or two dates separated by spaces. Dates are day, month,
        ' year. Most MG dates drop the day's leading zero, so "1072013" is 7 digits and reads
        ' 01/07/2013, while "31082016" is 8 digits. The code is always the first 10 characters,
        ' "MG" plus 8 digits.
        combo.Items.Add("MG10000009 Outros Créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Crédito Presumido 1072013")
        ' The date 1072018 is the 7-digit form. Every 7-digit date in this method begins with "1"
        ' and is the first day of a month, because the month keeps both digits and only the day
        ' loses its zero. Padding one "0" on the left gives 01072018, that is 01/07/2018. A day
        ' from 10 to 31 would already need 8 digits, so the length alone tells the two forms
        ' apart.
        combo.Items.Add("MG10000014 Outros créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Creditamento ICMS OP - parágrafo 10 do art. 66 1072018")
        ' Splitting this text on "; " yields seven parts, not the six of MG10000009, because
        ' "Mercadoria" appears twice in a row. Code that picks a field by its position therefore
        ' gets a different field here than for most MG entries. The date at the end, 1072015, is
        ' still the last space-separated token: 01/07/2015 with no end.
        combo.Items.Add("MG10000020 Outros Créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Mercadoria; Fundo de Erradicação da Miséria - FEM Extemporâneo 1072015")
        ' Reading from the end, the last token is 1072015, so this code has one open range
        ' starting 01/07/2015. Its Op.ST counterpart MG11000021 instead has two entries that split
        ' on 01/07/2016.
        combo.Items.Add("MG10000021 Outros créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Inventário - alteração da forma de tributação da mercadoria 1072015")
        ' 1102015 reads as day 1, month 10, year 2015: 01/10/2015. Read as day 11, month 02, it
        ' would need the 8 digits 11022015, so the 7-digit form never leaves day and month in
        ' doubt.
        combo.Items.Add("MG10000022 Outros créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Créditos - Regime Especial 1102015")
        ' The fifth field is "Transporte" instead of "Mercadoria", and the fourth is "Apur.:
        ' Recolhimento Espontâneo". The date 1102012 is 01/10/2012. Among the dated MG entries,
        ' only the ones dated 1012012 and 1072012 start earlier.
        combo.Items.Add("MG10011000 Outros créditos; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Transporte; Op. Normal 1102012")
        ' The description ends in "imposto." with the period attached, so the token before the
        ' last space is that word and the last token is the date 1012018, 01/01/2018. MG40000029
        ' further down carries the same description as a débito code from the same day.
        combo.Items.Add("MG10990029 Outros créditos; Op.Própria; Resp.: Informativo; Apur.: Informativo; Mercadoria; Alteração no regime de apuração do imposto. 1012018")
        ' The second field "Op.ST" is what sets this code apart from the Op.Própria MG1000xxxx
        ' codes above. The layout and the date form are the same: 1072018 gives 01/07/2018, with
        ' no end.
        combo.Items.Add("MG11000015 Outros créditos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Rest. ICMS ST - Aspecto quantitativo. 1072018")
        ' This entry has the same description as MG10000020, including the doubled "Mercadoria",
        ' so it also splits into seven "; " parts. Both codes start 01/07/2015 and neither has an
        ' end date.
        combo.Items.Add("MG11000020 Outros Créditos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Mercadoria; Fundo de Erradicação da Miséria - FEM Extemporâneo 1072015")
        ' MG11000021 appears twice. This entry runs from 01/07/2015 to 30/06/2016, and the next
        ' one starts on 01/07/2016, the following day. The trailing space after the end date is
        ' part of the item text, so splitting this item on spaces leaves an empty last token, and
        ' the end date is the token before it.
        combo.Items.Add("MG11000021 Outros créditos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Inventário - alteração da forma de tributação da mercadoria 1072015 30062016 ")
        ' This second MG11000021 entry has one date and no trailing space, so its last token is
        ' 1072016, 01/07/2016, with no end. Together with the entry before it, the code is covered
        ' from 01/07/2015 without a gap. A period date of 15/08/2015 falls only in the first
        ' range, and 15/08/2016 only in this one.
        combo.Items.Add("MG11000021 Outros créditos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Inventário - alteração da forma de tributação da mercadoria / RET 1072016")
        ' Starts 01/07/2016 (1072016) with no end, the same day as the second MG11000021 entry and
        ' MG11000025 below.
        combo.Items.Add("MG11000024 Outros créditos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Desfazimento ST CST10 - RE 1072016")
        ' MG11000025 repeats MG11000024 with CST60 in place of CST10 in the description. Both
        ' start 01/07/2016.
        combo.Items.Add("MG11000025 Outros créditos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Desfazimento ST CST60 - RE 1072016")
        ' Tokens such as "12," and "6763/75" contain digits but also a comma or a slash. A test
        ' that a token is all digits therefore skips them and lands on the final 1072017, that is
        ' 01/07/2017.
        combo.Items.Add("MG11000028 Outros créditos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros créditos - art. 12, parágrafo 33, lei 6763/75 1072017")
        ' 1012014 reads 01/01/2014. The description ends in "Devolução." with its period, so the
        ' period stays in the word token and never in the date token.
        combo.Items.Add("MG11000902 Outros créditos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Devolução. 1012014")
        ' The start and end dates are the same, so a range check that includes both ends accepts
        ' this code only on 01/07/2013. The text also ends in a space, which leaves an empty token
        ' after the second date. MG43000999 below has the same layout.
        combo.Items.Add("MG13000999 Outros Créditos; Apuração 1; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes 1072013 1072013 ")
        ' MG20000018 is listed three times, and the ranges follow one another without overlap:
        ' 01/08/2014 to 31/08/2016, then 01/09/2016 to 31/12/2018, then from 01/01/2019 with no
        ' end. The code alone does not pick one entry; only the period date does. ComboBox accepts
        ' duplicate strings, so FindString("MG20000018") returns the index of the first,
        ' 2014–2016, entry.
        combo.Items.Add("MG20000018 Estorno de débito; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM 1082014 31082016 ")
        ' Splitting this item on spaces ends with "1092016", "31122018" and "". The start is the
        ' third-last token and the end the second-last: 01/09/2016 to 31/12/2018. The description
        ' puts an en dash "–" after "FEM", where the first and third entries use "-". A text
        ' search for "FEM - adicionado" therefore finds the third entry but not this one.
        combo.Items.Add("MG20000018 Estorno de débito; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria – FEM - adicionado ao ICMS/OP 1092016 31122018 ")
        ' The last MG20000018 entry has one date and no trailing space: 1012019, 01/01/2019, with
        ' no end. Worked check: a period date of 15/03/2019 falls only in this entry, 15/03/2017
        ' only in the second, and 15/03/2015 only in the first.
        combo.Items.Add("MG20000018 Estorno de débito; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM - adicionado ao ICMS/OP na escrituração 1012019")
        ' MG20000999 starts 01/07/2013 (1072013), the same day as the other "Outros Ajustes" codes
        ' MG13000999, MG23000999 and MG43000999.
        combo.Items.Add("MG20000999 Estorno de débito; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes 1072013")
        ' Like MG10011000, this entry has "Transporte" in the fifth field and "Apur.: Recolhimento
        ' Espontâneo" in the fourth. It starts 01/07/2013 rather than 01/10/2012.
        combo.Items.Add("MG20011000 Estorno de débito; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Transporte; Op. Normal 1072013")
        ' MG21000018 follows the same three-range pattern as MG20000018: to 31/08/2016, from
        ' 01/09/2016 to 31/12/2018, and from 01/01/2019.
        combo.Items.Add("MG21000018 Estorno de débito; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM 1082014 31082016 ")
        ' This is the middle MG21000018 range, 01/09/2016 to 31/12/2018. It has the same trailing
        ' space as the first entry, so the last space-separated token is empty and the end date
        ' 31122018 is the token before it.
        combo.Items.Add("MG21000018 Estorno de débito; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria – FEM - adicionado ao ICMS/ST 1092016 31122018 ")
        ' This third range is open from 01/01/2019. Both this entry and the second one write "–"
        ' (en dash) after "Miséria". A text search for "Miséria - FEM" with a plain hyphen
        ' therefore finds only the first MG21000018 entry.
        combo.Items.Add("MG21000018 Estorno de débito; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria – FEM - adicionado ao ICMS/ST na escrituração 1012019")
        ' The second field is "Apuração 1" instead of "Op.Própria" or "Op.ST". The description
        ' ends in "Ajustes." and the date 1072013 follows after a single space: 01/07/2013, with
        ' no end.
        combo.Items.Add("MG23000999 Estorno de débito; Apuração 1; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes. 1072013")
        ' The second field is "Apuração 2" and the start is 01/01/2014 (1012014). MG54000999 below
        ' uses the same field and the same date.
        combo.Items.Add("MG24000999 Estorno de débito; Apuração 2; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes. 1012014")
        ' 1122018 is day 1, month 12: 01/12/2018. MG55000999 starts on the same day.
        combo.Items.Add("MG25000999 Estorno de débito; Apuração 3; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes. 1122018")
        ' This text has no space after the fifth semicolon ("Mercadoria;Alteração"). Splitting on
        ' "; " gives five parts and leaves "Mercadoria;Alteração no regime..." together in the
        ' last part. Splitting on ";" alone gives six. The date 1012018, 01/01/2018, is the same
        ' as MG10990029's.
        combo.Items.Add("MG40000029 Outros débitos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria;Alteração no regime de apuração do imposto. 1012018")
        ' 1012015 is 01/01/2015, with no end date.
        combo.Items.Add("MG40000920 Outros débitos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Utilização de crédito acumulado para pagamentos 1012015")
        ' Starts 01/07/2018, the same day as MG10000014, MG11000015 and the MG71 "Aspecto
        ' quantitativo" codes. The "–" before "Aspecto" is an en dash, not a hyphen.
        combo.Items.Add("MG41000015 Outros débitos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Complemento de ICMS ST + FEM – Aspecto quantitativo. 1072018")
        ' 1072015 is 01/07/2015, with no end date.
        combo.Items.Add("MG41000501 Outros débitos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; ST Interna - RE 1072015")
        ' Worked check for this single-day range, using start ≤ date ≤ end. A period date of
        ' 01/07/2013 passes both tests, while 31/07/2013, the last day of the same month, fails
        ' the end test. Which day of the month the caller compares therefore decides whether this
        ' code counts as valid for July 2013 at all.
        combo.Items.Add("MG43000999 Outros Débitos; Apuração 1; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes 1072013 1072013 ")

        ' MG50000018 appears twice. The first entry runs from 01/09/2016 to 31/12/2018 and the
        ' second starts 01/01/2019, the next day.
        combo.Items.Add("MG50000018 Estorno de crédito; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM - adicionado ao ICMS/OP - Entrada de mercadoria devolvida 1092016 31122018 ")
        ' This second MG50000018 entry is open from 01/01/2019. The first ends 31/12/2018 with a
        ' trailing space; this one has no trailing space, so its last token is the date itself.
        combo.Items.Add("MG50000018 Estorno de crédito; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM - adicionado ao ICMS/OP na escrituração - Entrada de mercadoria devolvida 1012019")
        ' Starts 01/01/2015 with no end. The description field is only "TTD".
        combo.Items.Add("MG50000100 Estorno de crédito; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; TTD 1012015")
        ' Starts 01/07/2013 with no end, the same day as MG20000999.
        combo.Items.Add("MG50000999 Estorno de crédito; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes 1072013")
        ' MG51000018 repeats the split of MG50000018: to 31/12/2018, then from 01/01/2019.
        combo.Items.Add("MG51000018 Estorno de crédito; Op.ST.; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM - adicionado ao ICMS/ST - Entrada de mercadoria devolvida 1092016 31122018 ")
        ' Both MG51000018 entries write the second field as "Op.ST." with a final period, where
        ' the other MG ST codes have "Op.ST". An exact comparison of that field against "Op.ST"
        ' fails for both. This entry is open from 01/01/2019.
        combo.Items.Add("MG51000018 Estorno de crédito; Op.ST.; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM - adicionado ao ICMS/ST na escrituração - Entrada de mercadoria devolvida 1012019")
        ' Here a single date is followed by a trailing space, so the tokens end with "1072013" and
        ' "". The date is the second-last token. In MG50000999 above, with the same date, it is
        ' the last token. A reader that takes only the last token gets an empty string for this
        ' item.
        combo.Items.Add("MG53000999 Estorno de crédito; Apuração 1; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes 1072013 ")
        ' 1012014 is 01/01/2014, with no trailing space, so the date is the last token.
        combo.Items.Add("MG54000999 Estorno de crédito; Apuração 2; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes. 1012014")
        ' 1122018 is 01/12/2018, the same start as MG25000999.
        combo.Items.Add("MG55000999 Estorno de crédito; Apuração 3; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes. 1122018")

        ' This entry opens the "Débitos especiais" codes, MG7 followed by digits. The description
        ' matches MG10000020 and MG11000020, but "Mercadoria" appears only once, so a split on ";
        ' " gives six parts. The date is 01/07/2015.
        combo.Items.Add("MG70000020 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM Extemporâneo 1072015")
        ' 1072016 is 01/07/2016, with no end date.
        combo.Items.Add("MG70000026 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Estorno de crédito devido a inventário - RE/TTS 1072016")

        ' The fifth field is "Transporte" and the date is 01/07/2012 (1072012). MG70011001 below
        ' has the same description and date, with "Recolhimento Espontâneo" in the fourth field.
        combo.Items.Add("MG70001001 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: A apurar; Transporte; Dif.Alíquota. 1072012")

        ' Only the fourth field sets this code apart from MG70000020 ("A apurar") and MG70020020
        ' ("Recolhimento por autuação"). The description and the 01/07/2015 start are the same in
        ' all three.
        combo.Items.Add("MG70010020 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Fundo de Erradicação da Miséria - FEM Extemporâneo 1072015")
        ' This entry pairs with MG70001001: same description and the same date, 01/07/2012, but
        ' "Recolhimento Espontâneo" in the fourth field.
        combo.Items.Add("MG70011001 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Transporte; Dif.Alíquota. 1072012")
        ' 1082014 is 01/08/2014, with no end. Unlike MG20000018, this code has a single entry, so
        ' its range stays open.
        combo.Items.Add("MG70020018 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Fundo de Erradicação da Miséria - FEM 1082014")
        ' Starts 01/07/2015 (1072015); this is the "Recolhimento por autuação" counterpart of
        ' MG70010020.
        combo.Items.Add("MG70020020 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Fundo de Erradicação da Miséria - FEM Extemporâneo 1072015")

        ' This is the only MG71000018 entry, 01/08/2014 to 31/08/2016, written with a trailing
        ' space. No later entry reuses the code, so for a period date after 31/08/2016 no
        ' MG71000018 item is in range.
        combo.Items.Add("MG71000018 Débitos especiais; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM 1082014 31082016 ")
        ' Starts 01/07/2015 with no end, the same day as the other "FEM Extemporâneo" codes.
        combo.Items.Add("MG71000020 Débitos especiais; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM Extemporâneo 1072015")
        ' The "º" in "9º" belongs to the description, not to the date. The last token is 1012015,
        ' that is 01/01/2015. MG71010506 below carries the same text from a later date.
        combo.Items.Add("MG71000506 Débitos especiais; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; ST por entrada - Art. 9º - Anexo XV 1012015")
        ' Starts 01/07/2018. The en dashes inside the description separate neither on spaces nor
        ' on "; ", so they stay inside the last field.
        combo.Items.Add("MG71010011 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Complemento de ICMS ST – Aspecto quantitativo – Lançamento Extemporâneo. 1072018")
        ' 1012012 is 01/01/2012, the earliest start among the dated MG entries. MG90990017,
        ' MG91090017 and MG91990017 share it.
        combo.Items.Add("MG71010017 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Importação 1012012")
        ' 1082014 is 01/08/2014, the same start as the first MG20000018 range.
        combo.Items.Add("MG71010018 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Fundo de Erradicação da Miséria - FEM 1082014")
        ' Starts 01/08/2014, like MG71010018. The description adds "Antecipação" in front of the
        ' FEM text.
        combo.Items.Add("MG71010019 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Antecipação - Fundo de Erradicação da Miséria - FEM 1082014")
        ' Starts 01/07/2015 (1072015) and stays open.
        combo.Items.Add("MG71010020 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Fundo de Erradicação da Miséria - FEM Extemporâneo 1072015")
        ' Starts 01/07/2018, together with MG71010011 and the other "Aspecto quantitativo" codes.
        combo.Items.Add("MG71010021 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Complemento de FEM – Aspecto quantitativo – Lançamento Extemporâneo. 1072018")
        ' 1102015 is 01/10/2015, nine months after MG71000506, which has the same description.
        combo.Items.Add("MG71010506 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; ST por entrada - Art. 9º - Anexo XV 1102015")

        ' This is the "Recolhimento por autuação" counterpart of MG71010011, starting on the same
        ' day, 01/07/2018.
        combo.Items.Add("MG71020011 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Complemento de ICMS ST – Aspecto quantitativo – Lançamento Extemporâneo. 1072018")
        ' Starts 01/08/2014 and stays open.
        combo.Items.Add("MG71020018 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Fundo de Erradicação da Miséria - FEM 1082014")
        ' Starts 01/07/2015 and stays open.
        combo.Items.Add("MG71020020 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Fundo de Erradicação da Miséria - FEM Extemporâneo 1072015")
        ' Starts 01/07/2018 and stays open.
        combo.Items.Add("MG71020021 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Complemento de FEM – Aspecto quantitativo – Lançamento Extemporâneo. 1072018")
        ' Runs 01/09/2016 to 31/03/2019 with a trailing space, so the two dates are the third-last
        ' and second-last tokens. MG91000018 below carries the ST version of this text with no end
        ' date.
        combo.Items.Add("MG90000018 Informativo; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Débitos do período do Fundo de Erradicação da Miséria – FEM - adicionado ao ICMS/OP 1092016 31032019 ")
        ' Same range as MG90000018, 01/09/2016 to 31/03/2019, with the same trailing space.
        combo.Items.Add("MG90000218 Informativo; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Créditos do período do Fundo de Erradicação da Miséria - FEM - adicionado ao ICMS/OP 1092016 31032019 ")
        ' Starts 01/01/2012, one of the earliest MG start dates.
        combo.Items.Add("MG90990017 Informativo; Op.Própria; Resp.: Informativo; Apur.: Informativo; Mercadoria; Importação 1012012")
        ' One date, 1092016 (01/09/2016), with no trailing space and no end. Its Op.Própria
        ' counterpart MG90000018 ends 31/03/2019.
        combo.Items.Add("MG91000018 Informativo; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Débitos do período do Fundo de Erradicação da Miséria – FEM - adicionado ao ICMS/ST 1092016")
        ' Starts 01/09/2016 and is also open-ended, unlike MG90000218.
        combo.Items.Add("MG91000218 Informativo; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Créditos do período do Fundo de Erradicação da Miséria - FEM - adicionado ao ICMS/ST 1092016")
        ' This text has "Apur:" without the period and a space before the semicolon. Splitting on
        ' "; " therefore leaves "Apur: Informativo " with a trailing space in the fourth part. The
        ' date is 01/01/2012.
        combo.Items.Add("MG91090017 Informativo; Op.ST; Resp.: Própria; Apur: Informativo ; Mercadoria; Importação 1012012")
        ' Starts 01/01/2012, like MG90990017 and MG91090017.
        combo.Items.Add("MG91990017 Informativo; Op.ST; Resp.: Informativo; Apur.: Informativo; Mercadoria; Importação 1012012")
        ' Starts 01/08/2014, like the other "Fundo de Erradicação da Miséria - FEM" codes.
        combo.Items.Add("MG91990018 Informativo; Op.ST; Resp.: Informativo; Apur.: Informativo; Mercadoria; Fundo de Erradicação da Miséria - FEM 1082014")

        ' The description contains "EC87/15". The date is still the final token, 1072016, that is
        ' 01/07/2016.
        combo.Items.Add("MG93000027 Informativo; Apuração 1; Resp.: Própria; Apur.: A apurar; Mercadoria; TTS - DIFAL Origem EC87/15 1072016")
        ' Starts 01/07/2016, the same day as MG93000027.
        combo.Items.Add("MG93000227 Informativo; Apuração 1; Resp.: Própria; Apur.: A apurar; Mercadoria; TTS - Devolução DIFAL Origem EC87/15 1072016")

        ' Here the second to fourth fields are the bare word "Informativo", with no "Resp.:" or
        ' "Apur.:" label. The start is 01/10/2015.
        combo.Items.Add("MG99990023 Informativo; Informativo; Informativo; Informativo; Mercadoria; IPI - operações sem direito ao crédito 1102015")
        ' 1012014 is 01/01/2014. The description "Desfazimento." keeps its period, so the period
        ' stays out of the date token.
        combo.Items.Add("MG99990901 Informativo; Informativo; Informativo; Informativo; Mercadoria; Desfazimento. 1012014")

        ' From here to MG99990002 the entries carry no dates at all. The text after the last space
        ' is a word of the description, such as "Crédito." or "Tributária.", not a date. Anything
        ' that reads validity from these items gets no date for them.
        combo.Items.Add("MG02990002 Crédito por entrada; Outras Apurações; Resp.: Informativo; Apur.: Informativo; Mercadoria; Transf. Crédito.")
        ' The last token is "Tributária.", which contains letters, so a date parse of it fails.
        ' MG70000004, MG70010004 and MG70020004 further down end in "Antecipação Tributária." and
        ' are undated too.
        combo.Items.Add("MG10000004 Outros créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Antecipação Tributária.")
        ' This entry is undated; its last token "permanente." is a word. MG20000008 and MG40000008
        ' below repeat "Ativo permanente." under other groups.
        combo.Items.Add("MG10000008 Outros créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Ativo permanente.")
        ' This entry is undated. "Rest.ICMS/ST" has no space after "Rest.", so a space split keeps
        ' it as a single token.
        combo.Items.Add("MG10000013 Outros créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Rest.ICMS/ST - Creditamento.")
        ' This entry is undated; the text ends in "Insumo.".
        combo.Items.Add("MG10000503 Outros créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; ICMS ST de Insumo.")
        ' This entry is undated. MG20000504 below covers the same "Uso e consumo" subject under
        ' "Estorno débito".
        combo.Items.Add("MG10000504 Outros créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Uso e consumo.")
        ' This entry is undated, with "Transporte" in the fifth field. MG71091014, MG91001014,
        ' MG91011014 and MG91021014 below share the "ST - Transporte." ending.
        combo.Items.Add("MG10001014 Outros créditos; Op.Própria; Resp.: Própria; Apur.: A apurar; Transporte; ST - Transporte.")
        ' MG10990002 is added again at the end of this branch with start date 01/01/2017 and a
        ' different description, so the list holds two items with this code.
        combo.Items.Add("MG10990002 Outros créditos; Op.Própria; Resp.: Informativo; Apur.: Informativo; Mercadoria; Transf. Crédito.")
        ' This entry is undated; the word "extemporâneo." is its last token.
        combo.Items.Add("MG10990010 Outros créditos; Op.Própria; Resp.: Informativo; Apur.: Informativo; Mercadoria; Lançamento extemporâneo.")
        ' MG10990505 is also added again at the end of this branch, with a longer description and
        ' start date 01/01/2017.
        combo.Items.Add("MG10990505 Outros créditos; Op.Própria; Resp.: Informativo; Apur.: Informativo; Mercadoria; Simples Nac.,p/ lanto créd. devido à aquis. merc. contr. optantes Simples Nac.")
        ' This entry is undated, although it shares the MG11 prefix with the dated ST codes above.
        combo.Items.Add("MG11000012 Outros créditos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Rest.ICMS/ST - Abatimento.")
        ' This entry is undated. Its third field is "Resp.: Informativo" while its fourth is
        ' "Apur.: A apurar".
        combo.Items.Add("MG11900011 Outros créditos; Op.ST; Resp.: Informativo; Apur.: A apurar; Mercadoria; Rest.ICMS/ST - Ressarcimento.")
        ' This entry is undated. MG10990002 and MG02990002 carry the same "Transf. Crédito." text.
        combo.Items.Add("MG11990002 Outros créditos; Op.ST; Resp.: Informativo; Apur.: Informativo; Mercadoria; Transf. Crédito.")
        ' This block is not in code order: MG20010000 is added before MG20000008. The combo shows
        ' items in the order they are added.
        combo.Items.Add("MG20010000 Estorno de débito; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Op. Normal.")
        ' The first field reads "Estorno débito" without "de". A match on the exact text "Estorno
        ' de débito" therefore misses this item and MG20000504 below.
        combo.Items.Add("MG20000008 Estorno débito; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Ativo permanente.")
        ' This entry is undated; it is the "Recolhimento por autuação" counterpart of MG20010000.
        combo.Items.Add("MG20020000 Estorno de débito; Op.Própria; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Op. Normal.")
        ' This entry is undated, and its first field reads "Estorno débito", as in MG20000008.
        combo.Items.Add("MG20000504 Estorno débito; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Uso e Consumo.")
        ' This entry is the undated ST version of MG20010000.
        combo.Items.Add("MG21010000 Estorno de débito; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Op. Normal.")
        ' This entry is the undated ST version of MG20020000.
        combo.Items.Add("MG21020000 Estorno de débito; Op.ST; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Op. Normal.")
        ' This entry is undated. Its second field is "Outras Apurações", as in MG02990002.
        combo.Items.Add("MG32990002 Débito por saída; Outras Apurações; Resp.: Informativo; Apur.: Informativo; Mercadoria; Transf. Crédito.")
        ' This entry is undated; "Normal." keeps its period as the last token.
        combo.Items.Add("MG40000000 Outros débitos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Op. Normal.")
        ' This entry is undated. The same "Ativo permanente." subject appears above under outros
        ' créditos and estorno de débito.
        combo.Items.Add("MG40000008 Outros débitos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Ativo permanente.")
        ' This entry is undated. MG43000999 above, with "Apuração 1", carries the single-day range
        ' 01/07/2013 for the same "Outros Ajustes" text.
        combo.Items.Add("MG40000999 Outros débitos; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Outros Ajustes.")
        ' This entry is undated; it is the débito side of the "Transf. Crédito." codes.
        combo.Items.Add("MG40990002 Outros débitos; Op.Própria; Resp.: Informativo; Apur.: Informativo; Mercadoria; Transf. Crédito.")
        ' This entry is undated; it is the ST version of MG40000000.
        combo.Items.Add("MG41000000 Outros débitos; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; Op. Normal.")
        ' This entry is undated. MG70010001 below is its "Recolhimento Espontâneo" version.
        combo.Items.Add("MG70000001 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Dif.Alíquota.")
        ' This entry is undated. The "Antecipação Tributária." subject has a code here and in
        ' MG70010004 and MG70020004.
        combo.Items.Add("MG70000004 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Antecipação Tributária.")
        ' This entry is undated. No other entry uses the code MG70000018; the dated FEM codes in
        ' this group use other numbers, such as MG70020018.
        combo.Items.Add("MG70000018 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Fundo de Erradicação da Miséria - FEM - Entrada uso e Consumo ou Ativo Permanente.")
        ' The description contains "Extemporâ- neo", a word broken by a hyphen and a space. A
        ' space split yields "Extemporâ-" and "neo" as separate tokens. The entry has no date.
        combo.Items.Add("MG70000027 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: A apurar; Mercadoria; Débito Extemporâ- neo referente ao Estorno de Crédito - Estoque/Inventário.")
        ' This entry is undated. Its dated neighbour MG70011001 uses "Transporte" where this one
        ' uses "Mercadoria".
        combo.Items.Add("MG70010001 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Dif.Alíquota.")
        ' This entry is undated; it is the "Recolhimento Espontâneo" version of MG70000004.
        combo.Items.Add("MG70010004 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Antecipação Tributária.")
        ' This entry is undated; "extemporâneo." is its last token.
        combo.Items.Add("MG70010010 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Lançamento extemporâneo.")
        ' This entry is undated. Its "Importação." subject recurs in the dated MG71010017 from
        ' 01/01/2012.
        combo.Items.Add("MG70010017 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Importação.")
        ' The text ends with a space after "Antecipação.", so a space split ends with an empty
        ' token, and the token before it is a word, not a date.
        combo.Items.Add("MG70010018 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Fundo de Erradicação da Miséria - FEM - Antecipação. ")
        ' This entry is undated; "Diferimento." is its last token.
        combo.Items.Add("MG70010502 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Diferimento.")
        ' This entry is undated; it is the "Recolhimento por autuação" version of MG70010004.
        combo.Items.Add("MG70020004 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Antecipação Tributária.")
        ' This entry is undated; it is the autuação version of MG70010010.
        combo.Items.Add("MG70020010 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Lançamento extemporâneo.")
        ' This entry is undated; it is the autuação version of MG70010017.
        combo.Items.Add("MG70020017 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Importação.")
        ' This entry is undated; it is the autuação version of MG70010502.
        combo.Items.Add("MG70020502 Débitos especiais; Op.Própria; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Diferimento.")
        ' The second field is "Outras Apurações" together with "Resp.: Própria". This entry is
        ' undated.
        combo.Items.Add("MG70090017 Débitos especiais; Outras Apurações; Resp.: Própria; Apur.: Informativo; Mercadoria; Importação.")
        ' The third field reads "Resp.: Solidária", found only in MG70110000, MG70120000,
        ' MG71110000 and MG71120000. All four are undated.
        combo.Items.Add("MG70110000 Débitos especiais; Op.Própria; Resp.: Solidária; Apur.: Recolhimento Espontâneo; Mercadoria; Op. Normal.")
        ' This entry is undated; it is the autuação version of MG70110000.
        combo.Items.Add("MG70120000 Débitos especiais; Op.Própria; Resp.: Solidária; Apur.: Recolhimento por autuação; Mercadoria; Op. Normal.")
        ' This entry is undated. MG41000501 above carries "ST Interna - RE" with the date
        ' 01/07/2015.
        combo.Items.Add("MG71000501 Débitos especiais; Op.ST; Resp.: Própria; Apur.: A apurar; Mercadoria; ST interna.")
        ' This entry is undated; it is the ST version of MG70010010.
        combo.Items.Add("MG71010010 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; Lançamento extemporâneo.")
        ' This entry is undated; it is the spontaneous-payment version of MG71000501.
        combo.Items.Add("MG71010501 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Mercadoria; ST interna.")
        ' This entry is undated; it is the autuação version of MG71010010.
        combo.Items.Add("MG71020010 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; Lançamento extemporâneo.")
        ' This entry is undated; it is the autuação version of MG71010501.
        combo.Items.Add("MG71020501 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Recolhimento por autuação; Mercadoria; ST interna.")
        ' The fourth field is "Apur.: Informativo" with "Resp.: Própria", and the fifth is
        ' "Transporte". This entry is undated.
        combo.Items.Add("MG71091014 Débitos especiais; Op.ST; Resp.: Própria; Apur.: Informativo; Transporte; ST - Transporte.")
        ' This entry is undated; it is the ST version of MG70110000, with "Resp.: Solidária".
        combo.Items.Add("MG71110000 Débitos especiais; Op.ST; Resp.: Solidária; Apur.: Recolhimento Espontâneo; Mercadoria; Op. Normal.")
        ' This entry is undated; it is the autuação version of MG71110000.
        combo.Items.Add("MG71120000 Débitos especiais; Op.ST; Resp.: Solidária; Apur.: Recolhimento por autuação; Mercadoria; Op. Normal.")
        ' This entry is undated. The dated MG90990017 has the same "Importação" subject from
        ' 01/01/2012.
        combo.Items.Add("MG90090017 Informativo; Op.Própria; Resp.: Própria; Apur.: Informativo; Mercadoria; Importação.")
        ' This entry is undated; "Dif.Alíquota." forms a single token.
        combo.Items.Add("MG90990001 Informativo; Op.Própria; Resp.: Informativo; Apur.: Informativo; Mercadoria; Dif.Alíquota.")
        ' This entry is undated; the description contains a " - " before "ICMS repassado".
        combo.Items.Add("MG90990007 Informativo; Op.Própria; Resp.: Informativo; Apur.: Informativo; Mercadoria; Desconto - ICMS repassado ao destinatário.")
        ' This entry is undated; here "Ativo Permanente." is written with a capital P.
        combo.Items.Add("MG90990008 Informativo; Op.Própria; Resp.: Informativo; Apur.: Informativo; Mercadoria; Ativo Permanente.")
        ' This entry is undated, with "Transporte" in the fifth field.
        combo.Items.Add("MG91001014 Informativo; Op.ST; Resp.: Própria; Apur.: A apurar; Transporte; ST - Transporte.")
        ' This entry is undated; it is the spontaneous-payment version of MG91001014.
        combo.Items.Add("MG91011014 Informativo; Op.ST; Resp.: Própria; Apur.: Recolhimento Espontâneo; Transporte; ST - Transporte.")
        ' This entry is undated; it is the autuação version of MG91001014.
        combo.Items.Add("MG91021014 Informativo; Op.ST; Resp.: Própria; Apur.: Recolhimento por autuação; Transporte; ST - Transporte.")
        ' This entry is undated; its fourth field is "Apur.: Informativo".
        combo.Items.Add("MG91090501 Informativo; Op.ST; Resp.: Própria; Apur.: Informativo; Mercadoria; ST interna.")
        ' This entry is undated; it is the ST informative "Op. Normal." code.
        combo.Items.Add("MG91990000 Informativo; Op.ST; Resp.: Informativo; Apur.: Informativo; Mercadoria; Op. Normal.")
        ' This entry is undated. "Dif.Aliquota." is spelled here without the accent used in
        ' MG90990001.
        combo.Items.Add("MG91990005 Informativo; Op.ST; Resp.: Informativo; Apur.: Informativo; Mercadoria; ST - Dif.Aliquota.")
        ' This entry is undated; its last token is "Comercial.".
        combo.Items.Add("MG91990006 Informativo; Op.ST; Resp.: Informativo; Apur.: Informativo; Mercadoria; Reembolso Comercial.")
        ' This entry is undated. MG11900011 above carries the same "Rest.ICMS/ST - Ressarcimento."
        ' text.
        combo.Items.Add("MG91990011 Informativo; Op.ST; Resp.: Informativo; Apur.: Informativo; Mercadoria; Rest.ICMS/ST - Ressarcimento.")
        ' This is the last undated entry. Its second field is the bare word "Informativo".
        combo.Items.Add("MG99990002 Informativo; Informativo; Resp.: Informativo; Apur.: Informativo; Mercadoria; Transf. Crédito.")

        ' These last three MG entries keep the day's leading zero, so their date is 8 digits
        ' ("01012017" is 01/01/2017). The rest of MG uses the 7-digit "1072013" form. The first
        ' entry's code, MG60990002, appears nowhere else. The other two repeat codes from the
        ' undated block above with a new description and a start date.
        combo.Items.Add("MG60990002 Dedução; Op.Própria; resp.: Informativo; Apur.: Informativo; Mercadoria; utilização de Crédito recebido em Transferência de terceiros - Campo 98 da DAPI. 01012017")
        ' This is the second MG10990002 item. FindString("MG10990002") stops at the first, undated
        ' one, which is added earlier; only a lookup that also checks the date reaches this one,
        ' valid from 01/01/2017. Here the third field starts with "resp.:" in lower case.
        combo.Items.Add("MG10990002 Outros créditos; Op.Própria; resp.: Informativo; Apur.: Informativo; Mercadoria; Crédito recebido em Transferência - Campo 66 da DAPI. 01012017")
        ' This is the second MG10990505 item, valid from 01/01/2017. "contribuin- tes" splits into
        ' two space tokens, and the last token is still "01012017", the date.
        combo.Items.Add("MG10990505 Outros créditos; Op.Própria; resp.: Informativo; Apur.: Informativo; Mercadoria; Simples Nacional, para os lançamentos de créditos devido à entrada de mercadorias de contribuin- tes optantes pelo Simples Nacional. 01012017")

    ElseIf UF = "RJ" Then

        ' RJ uses the space-separated layout of MG but without the "; " fields, and most of its
        ' dates keep the day's leading zero. The descriptions themselves end in numbers such as
        ' "4.173/03", so the dates can only be read from the end. Here the last two tokens,
        ' 01012017 and 31032019, mean 01/01/2017 to 31/03/2019.
        combo.Items.Add("RJ00080300 Crédito Presumido sobre as entradas interestaduais – incisos II e III do artigo 3° da Lei n° 4.173/03 01012017 31032019")
        ' Its date, 03012018, falls on the 3rd of the month: 03/01/2018. RJ10100000 below ends
        ' 02/01/2018, so the two meet without a gap. The double space in "ICMS  próprio" gives an
        ' empty token in the middle of a space split, which does not affect reading the date from
        ' the end.
        combo.Items.Add("RJ10000000 Crédito relativo a ICMS  próprio não apropriado no momento da aquisição de mercadoria sujeita a ICMS-ST devolvida ou remetida para outra UF ou em caso de devolução de mercadoria adquirida para uso e consumo 03012018")
        ' 01122015 is 01/12/2015, with no end date.
        combo.Items.Add("RJ10000001 Crédito de ICMS originário de operações com empresas do Simples Nacional 01122015")
        ' This date is written without the day's leading zero: "1092019" is 01/09/2019. RJ
        ' therefore mixes 7-digit and 8-digit dates, and the same holds for the 1032020, 1052019
        ' and 1102019 entries nearby.
        combo.Items.Add("RJ10000002 Outros créditos - Devolução de ativo permanente 1092019")
        ' 1032020 is the 7-digit form, 01/03/2020. The parenthesis "(difal)" sits inside the
        ' description.
        combo.Items.Add("RJ10000004 Outros Créditos - Recuperação do imposto devido por diferencial de alíquotas (difal) em caso de devolução interestadual de ativo fixo 1032020")
        ' Starts 01/03/2020, like RJ10000004, and differs from it only in the good named at the
        ' end.
        combo.Items.Add("RJ10000005 Outros Créditos - Recuperação do imposto devido por diferencial de alíquotas (difal) em caso de devolução interestadual de mercadoria adquirida para uso ou consumo 1032020")
        ' 1052019 is 01/05/2019. The token before it is the word "permanente", so the date is the
        ' last and only numeric token at the end.
        combo.Items.Add("RJ10009000 Outros créditos - Saldo credor acumulado recebido em transferência de terceiros na aquisição de insumos, mercadorias ou bens do ativo permanente 1052019")
        ' 1102019 is 01/10/2019, with no end date.
        combo.Items.Add("RJ10080001 Outros créditos - Devolução de mercadoria cuja saída tenha sido amparada por isenção, redução da base de cálculo, não incidência ou redução de alíquota e não tenha sido amparada por inexigibilidade de estorno de crédito 1102019")
        ' Entries are not kept in code order here (RJ10001000 follows RJ10080001), and the combo
        ' shows them in the order added. This range covers only 29/05/2018 to 12/06/2018, and
        ' RJ71001000 and RJ71001001 share it.
        combo.Items.Add("RJ10001000 Crédito de ICMS apropriado pelo tomador do serviço de transporte de carga 29052018 12062018")
        ' The token before the date is "27.815/2001", which has a dot and a slash. A rule that
        ' takes the last all-digit token therefore skips it and gets 01042019, that is 01/04/2019.
        combo.Items.Add("RJ10080000 Outros créditos - Crédito presumido em função de norma relacionada no manual de que trata o Decreto 27.815/2001 01042019")
        ' Starts 01/04/2019, like the other codes that cite Decreto 27.815/2001.
        combo.Items.Add("RJ10080002 Outros créditos - Transferência de saldo credor ou repasse de crédito em função de norma relacionada no manual de que trata o Decreto 27.815/2001 01042019")
        ' Same range as RJ00080300, 01/01/2017 to 31/03/2019.
        combo.Items.Add("RJ10080300 Crédito Presumido sobre as entradas internas – inciso IV do artigo 3° da Lei n° 4.173/03 01012017 31032019")
        ' Runs 01/10/2012 to 02/01/2018. The next day, 03/01/2018, is when RJ10000000, RJ11000000
        ' and RJ11100000 start.
        combo.Items.Add("RJ10100000 Outros Créditos (devolução/ST ou remessa interestadual/ST) 01102012 02012018")
        ' Starts 03/01/2018 with no end, the day after RJ10100000 closes.
        combo.Items.Add("RJ11000000 Crédito de ICMS-ST por devolução ou remessa interestadual 03012018")
        ' Starts 03/01/2018 with no end; this is the "responsável solidário" version of
        ' RJ11000000.
        combo.Items.Add("RJ11100000 Crédito de ICMS-ST em caso de devolução ou remessa interestadual (responsável solidário) 03012018")
        ' RJ20000000 is listed twice with the same description. The first entry has equal start
        ' and end, "1012019 1012019", which means 01/01/2019 only, and is followed by a trailing
        ' space. The second entry runs from 01/09/2019 with no end.
        combo.Items.Add("RJ20000000 Estorno de débitos - ICMS devido em documento fiscal complementar emitido em período de apuração diferente do período de apuração do fato gerador. Lançamento conjunto com débito especial 1012019 1012019 ")
        ' This second RJ20000000 entry is open from 01/09/2019. Between 02/01/2019 and 31/08/2019
        ' neither RJ20000000 range covers a date: 15/03/2019 fails the first range's end test and
        ' the second range's start test.
        combo.Items.Add("RJ20000000 Estorno de débitos - ICMS devido em documento fiscal complementar emitido em período de apuração diferente do período de apuração do fato gerador. Lançamento conjunto com débito especial 1092019")
        ' 1092019 is 01/09/2019, the same start as the second RJ20000000 entry.
        combo.Items.Add("RJ20001001 Estorno do ICMS destacado no documento fiscal de prestação de serviço de transporte quando o serviço for iniciado em outra UF 1092019")
        ' Runs 01/05/2012 to 31/05/2016. The "º" in "3º" belongs to the description.
        combo.Items.Add("RJ20080100 Estorno de Débito - conforme art.3º da Lei 5.636/10 01052012 31052016")
        ' The start and end dates are equal (01/09/2009 twice), and RJ40000002 in the next entry
        ' has the same single-day range.
        combo.Items.Add("RJ40000001 ICMS diferencial de alíquota na aquisição de ativo permanente 01092009 01092009")
        ' RJ70000002 further down carries the same description from 01/09/2010 with no end.
        combo.Items.Add("RJ40000002 ICMS diferencial de alíquota na aquisição de material de uso e consumo 01092009 01092009")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ40009000 Outros Débitos - Saldo Credor utilizado para pagamento de ICMS Importação - Livro III do RICMS 01052014")
        ' 1052019 is 01/05/2019, the same start as RJ10009000.
        combo.Items.Add("RJ40009001 Outros débitos - Saldo credor acumulado aproveitado para pagamento de ICMS devido em operação de aquisição de sucata 1052019")
        ' Starts 01/04/2019; it is the débito side of RJ10080002.
        combo.Items.Add("RJ40080001 Outros débitos - Transferência de saldo credor ou repasse de crédito em função de norma relacionada no manual de que trata o Decreto 27.815/2001 01042019")
        ' Runs 01/05/2012 to 31/05/2016, like RJ20080100 and RJ50080100.
        combo.Items.Add("RJ40080100 Outros Débitos - conforme art.3º da Lei 5.636/10 01052012 31052016")
        ' 1032020 is 01/03/2020, with no end date.
        combo.Items.Add("RJ50000000 Estorno de Créditos - Devolução de mercadoria adquirida de contribuinte optante pelo Simples Nacional quando tiver ocorrido apropriação de crédito de ICMS na entrada 1032020")
        ' Starts 01/03/2020, like RJ50000000.
        combo.Items.Add("RJ50000001 Estorno de Créditos - Devolução de mercadoria adquirida para compor o ativo fixo cuja apropriação do crédito tiver sido iniciada 1032020")
        ' 1102019 is 01/10/2019, the same start as RJ10080001.
        combo.Items.Add("RJ50080001 Estorno de créditos - Devolução de mercadoria cuja saída tenha sido amparada por benefício fiscal da espécie crédito presumido 1102019")
        ' Runs 01/05/2012 to 31/05/2016, the third code in that set.
        combo.Items.Add("RJ50080100 Estorno de Crédito- conforme art.3º da Lei 5.636/10 01052012 31052016")
        ' Runs 01/09/2012 to 31/03/2019. RJ99980900 below cites the same resolution and has the
        ' same range.
        combo.Items.Add("RJ50080101 Estorno de Crédito - § 7º do art. 2 º da Resolução SEFAZ Nº 520/12 01092012 31032019")

        ' 01092010 is 01/09/2010, with no end date.
        combo.Items.Add("RJ70000001 ICMS devido na importação 01092010")
        ' Starts 01/09/2010. It has the same description as RJ40000002, whose range is the single
        ' day 01/09/2009.
        combo.Items.Add("RJ70000002 ICMS diferencial de alíquota na aquisição de material de uso e consumo 01092010")
        ' Starts 01/09/2010 and mirrors RJ40000001, which has the same text and the single day
        ' 01/09/2009.
        combo.Items.Add("RJ70000003 ICMS diferencial de alíquota na aquisição de ativo permanente 01092010")
        ' Starts 01/11/2010, two months after RJ70000001.
        combo.Items.Add("RJ70000005 FECP referente à importação 01112010")
        ' Starts 01/11/2010 with no end.
        combo.Items.Add("RJ70000006 FECP referente ao diferencial de alíquotas 01112010")
        ' Runs 01/07/2016 to 31/03/2019.
        combo.Items.Add("RJ70000007 ICMS devido na forma do parágrafo 19 do artigo 2.º da Lei n.º 6.331/12 01072016 31032019")
        ' Runs 01/07/2016 to 31/03/2019, like RJ70000007.
        combo.Items.Add("RJ70000008 ICMS devido na operação disposta no inciso II do artigo 3.º da Lei n.º 6.331/12 01072016 31032019")
        ' Starts 01/08/2017 with no end.
        combo.Items.Add("RJ70000009 ICMS devido por esgotamento do prazo de suspensão ou não configuração da condição que a autorize 01082017")
        ' 1092019 is 01/09/2019. RJ20000000's open entry starts on the same day.
        combo.Items.Add("RJ70000011 Débito especial - ICMS devido em função de emissão de documento fiscal complementar emitido em período de apuração diferente do período de apuração do fato gerador 1092019")
        ' RJ71000001 and RJ71000002 each appear twice. The first entries end 30/09/2017, and the
        ' replacements start 01/10/2017 with descriptions naming the substitute taxpayer.
        combo.Items.Add("RJ71000001 ICMS ST nas operações 01092010 30092017")
        ' This replacement RJ71000001 entry starts 01/10/2017. FindString("RJ71000001") returns
        ' the first entry, which ends 30/09/2017.
        combo.Items.Add("RJ71000001 ICMS-ST devido pelo substituto tributário 01102017")
        ' Runs 01/11/2010 to 30/09/2017 and is replaced the next day.
        combo.Items.Add("RJ71000002 FECP em razão da substituição tributária em operações internas 01112010 30092017")
        ' Starts 01/10/2017; FindString returns the earlier RJ71000002 entry first.
        combo.Items.Add("RJ71000002 FECP-ST devido pelo substituto tributário 01102017")
        ' This range is 15 days long: 29/05/2018 to 12/06/2018 inclusive, that is 3 days in May
        ' and 12 in June.
        combo.Items.Add("RJ71001000 ICMS-ST devido pelo tomador de serviço de transporte de carga 29052018 12062018")
        ' Same 15-day range as RJ71001000.
        combo.Items.Add("RJ71001001 FECP-ST devido pelo tomador de serviço de transporte de carga 29052018 12062018")
        ' Starts 01/10/2017, the same day as the RJ71000001 replacement.
        combo.Items.Add("RJ71100001 ICMS-ST devido pelo responsável solidário nas operações internas e interestaduais 01102017")
        ' Starts 01/10/2017, the FCP-ST counterpart of RJ71100001.
        combo.Items.Add("RJ71100002 FECP-ST devido pelo responsável solidário nas operações internas e interestaduais 01102017")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ71111000 Serviço de transporte autônomo ou não contribuinte 01052014")

        ' Runs 01/01/2012 to 30/04/2012. RJ99980100 carries the same description from 01/05/2012,
        ' the next day, to 31/07/2014.
        combo.Items.Add("RJ90090100 Isenção - Resolução SEFAZ nº 435/11 01012012 30042012")
        ' Starts 01/04/2019, with the Decreto 27.815/2001 group.
        combo.Items.Add("RJ90980000 Informativo - Isenção, não incidênica, redução de base de cálculo ou de alíquota de ICMS em função de norma relacionada no manual de que trata o Decreto 27.815/2001 01042019")
        ' Starts 01/04/2019 with no end.
        combo.Items.Add("RJ90980001 Informativo - Diferimento em função de norma relacionada no manual de que trata o Decreto 27.815/2001 01042019")
        ' 01042022 is 01/04/2022, the latest start date in the RJ list.
        combo.Items.Add("RJ90990001 Informativo - Suspensão de ST- Lei 9.428/21 01042022")
        ' Starts 01/04/2019; it is the ICMS-ST version of RJ90980000.
        combo.Items.Add("RJ91980000 Informativo - Isenção, não incidência, redução de base de cálculo ou de alíquota de ICMS-ST em função de norma relacionada no manual de que trata o Decreto 27.815/2001 01042019")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ91990100 ICMS-ST retido - Petróleo e Energia 01052014")
        ' Starts 01/05/2014, like RJ91990100.
        combo.Items.Add("RJ91990101 ICMS-ST retido - Outros Produtos 01052014")
        ' Runs 01/05/2012 to 31/07/2014 and continues RJ90090100.
        combo.Items.Add("RJ99980100 Isenção - Resolução SEFAZ nº 435/11 01052012 31072014")
        ' Many RJ entries from here end 31/03/2019, so for later periods only the open-ended codes
        ' remain.
        combo.Items.Add("RJ99980101 ICMS isento – artigo 4º da Lei nº 6.979/15 01122015 31032019")
        ' The double space in "§ 1º  do" gives an empty middle token in a space split. The two
        ' dates are still the last two tokens: 01/12/2015 to 31/03/2019.
        combo.Items.Add("RJ99980200 Tributação de 12% – § 1º  do artigo 6º da Lei nº 6.979/15 01122015 31032019")
        ' Runs 01/12/2015 to 31/03/2019, like the other codes citing Lei nº 6.979/15.
        combo.Items.Add("RJ99980201 Saída interna – § 2º do artigo 5º da Lei nº 6.979/15 01122015 31032019")
        ' Runs 01/01/2017 to 31/03/2019.
        combo.Items.Add("RJ99980400 Redução de Base de Cálculo do ICMS – inciso I do artigo 1º do Decreto 36.453/04 01012017 31032019")
        ' "Decreto  44.498/13" contains a double space; the range is 01/01/2017 to 31/03/2019.
        combo.Items.Add("RJ99980401 Redução de Base de Cálculo do ICMS – inciso I do artigo 1° do Decreto  44.498/13 01012017 31032019")
        ' Runs 01/01/2017 to 31/03/2019 and has the same double space.
        combo.Items.Add("RJ99980402 Redução de Base de Cálculo do ICMS-ST – inciso III do artigo 2° do Decreto  44.498/13 01012017 31032019")
        ' RJ99980500, RJ99980501 and RJ99980502 share the range 01/05/2012 to 31/05/2016, as do
        ' RJ20080100, RJ40080100 and RJ50080100 above.
        combo.Items.Add("RJ99980500 Crédito Diferido Lei  5.636/10 01052012 31052016")
        ' Runs 01/05/2012 to 31/05/2016; "Alíquota Diferido -  Lei" has two spaces after the dash.
        combo.Items.Add("RJ99980501 Diferencial de Alíquota Diferido -  Lei 5.636/10 01052012 31052016")
        ' Runs 01/05/2012 to 31/05/2016.
        combo.Items.Add("RJ99980502 Débito Diferido Lei  5.636/10 01052012 31052016")
        ' Runs 01/12/2015 to 31/03/2019.
        combo.Items.Add("RJ99980503 ICMS diferido – incisos I, II e III do artigo 3º da Lei nº 6.979/15 01122015 31032019")
        ' Same range as RJ99980503.
        combo.Items.Add("RJ99980504 ICMS diferido – incisos IV e V do artigo 3º da Lei nº 6.979/15 01122015 31032019")
        ' Runs 01/07/2016 to 31/03/2019, with the other Lei n.º 6.331/12 codes.
        combo.Items.Add("RJ99980505 ICMS diferido nas operações dispostas nos incisos I e II do artigo 6.º da Lei n.º 6.331/12 01072016 31032019")
        ' Runs 01/07/2016 to 31/03/2019.
        combo.Items.Add("RJ99980506 ICMS diferido nas operações dispostas nos incisos I e II do artigo 9.º da Lei n.º 6.331/12 01072016 31032019")
        ' Runs 01/07/2016 to 31/03/2019.
        combo.Items.Add("RJ99980507 ICMS diferido nas operações dispostas no inciso III do artigo 6.º da Lei n.º 6.331/12 01072016 31032019")
        ' Runs 01/01/2017 to 31/03/2019, like RJ10080300, which cites the same law.
        combo.Items.Add("RJ99980508 ICMS diferido nas operações dispostas no paragrafo único do artigo 5° da Lei n° 4.173/03 01012017 31032019")
        ' Runs 01/01/2017 to 31/03/2019.
        combo.Items.Add("RJ99980509 ICMS diferido nas operações dispostas no inciso II do artigo 1° do Decreto  44.498/13 01012017 31032019")
        ' Runs 01/09/2012 to 31/03/2019, like RJ50080101.
        combo.Items.Add("RJ99980900 Transferência para fabricação de produtos - § 1º do art. 3 º da Resolução SEFAZ Nº 520/12 01092012 31032019")
        ' Runs 01/12/2015 to 31/03/2019.
        combo.Items.Add("RJ99980901 Transferência interna do industrial – § 5º do artigo 5º da Lei nº 6.979/15 01122015 31032019")
        ' Runs 01/06/2015 to 31/03/2019.
        combo.Items.Add("RJ99989100 Isenção - Resolução Sefaz no. 293/10 01062015 31032019")

        ' Runs 01/12/2015 to 31/03/2019.
        combo.Items.Add("RJ99990201 Operações com sucata 01122015 31032019")
        ' RJ99990202 ends 31/07/2016 here. The next entry with the same code starts 01/08/2016 and
        ' adds "Área de Livre Comércio" to the description.
        combo.Items.Add("RJ99990202 Operações destinadas à Zona Franca de Manaus 01122015 31072016")
        ' This second RJ99990202 entry runs 01/08/2016 to 31/03/2019. FindString returns the first
        ' entry, which ends 31/07/2016.
        combo.Items.Add("RJ99990202 Operações destinadas à Zona Franca de Manaus e à Área de Livre Comércio 01082016 31032019")

        ' This is a single-day range, 01/05/2014 to 01/05/2014. RJ99999124, RJ99999130 and
        ' RJ99999131 below have the same form.
        combo.Items.Add("RJ99999120 Créditos Recebidos de estabelecimento de terceiros para utilização na Apuração Normal - REFIS 01052014 01052014")
        ' Open from 01/05/2014, unlike RJ99999120 above, whose range is the single day 01/05/2014.
        combo.Items.Add("RJ99999121 Créditos Recebidos de estabelecimento de terceiros para utilização na Apuração Normal - Livro III do RICMS 01052014")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ99999122 Créditos Recebidos de estabelecimento do mesmo sujeito passivo para utilização na Apuração Normal 01052014")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ99999123 Créditos Recebidos para pagamento de Auto de Infração 01052014")
        ' ChrW(160) inserts a non-breaking space (U+00A0) between "Recebidos" and "para". A search
        ' for the phrase with an ordinary space does not find this item, and a split on ordinary
        ' spaces keeps the two words together as one token.
        combo.Items.Add("RJ99999124 Créditos Recebidos" & ChrW(160) & "para pagamento de Débito Inscrito em Dívida Ativa 01052014 01052014")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ99999125 Créditos Recebidos para pagamento de Parcelamento 01052014")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ99999126 Créditos Recebidos para pagamento de ICMS de Importação 01052014")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ99999127 Créditos Recebidos para pagamento de Sucata em Geral 01052014")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ99999128 Transferência de Créditos Acumulados de Exportação 01052014")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ99999129 Transferência de Créditos Acumulados por Estabelecimento Industrial 01052014")
        ' Single-day range on 01/05/2014.
        combo.Items.Add("RJ99999130 Transferência de Créditos Acumulados - REFIS 01052014 01052014")
        ' Single-day range on 01/05/2014, like RJ99999130.
        combo.Items.Add("RJ99999131 Devolução de Transferência de Créditos Acumulados - REFIS 01052014 01052014")
        ' Runs 01/05/2014 to 30/06/2017.
        combo.Items.Add("RJ99999132 Utilização de Crédito Acumulado para pagamento de Auto de Infração - REFIS 01052014 30062017")
        ' Runs 01/05/2014 to 30/06/2017.
        combo.Items.Add("RJ99999133 Utilização de Crédito Acumulado para pagamento de Débito Inscrito em Dívida Ativa - REFIS 01052014 30062017")
        ' Runs 01/05/2014 to 30/06/2017.
        combo.Items.Add("RJ99999134 Utilização de Crédito Acumulado para pagamento de Parcelamento - REFIS 01052014 30062017")
        ' Starts 01/05/2014 with no end. The "REFIS" version, RJ99999132, ends 30/06/2017.
        combo.Items.Add("RJ99999135 Utilização de Crédito Acumulado para pagamento de Auto de Infração - Livro III do RICMS 01052014")
        ' Runs 01/05/2014 to 30/06/2017, although the other Livro III codes next to it are
        ' open-ended.
        combo.Items.Add("RJ99999136 Utilização de Crédito Acumulado para pagamento de Débito Inscrito em Dívida Ativa - Livro III do RICMS 01052014 30062017")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("RJ99999137 Utilização de Crédito Acumulado para pagamento de Parcelamento - Livro III do RICMS 01052014")
        ' Starts 01/05/2014 with no end, the last RJ entry.
        combo.Items.Add("RJ99999138 Utilização de Crédito Acumulado destinado ao pagamento de Sucata - Livro III do RICMS 01052014")

    ElseIf UF = "SP" Then
        ' In this branch an entry that has only a start date ends with a space, as in "01012016 ".
        ' A split on spaces then gives an empty last token, and the date is the token before it.
        ' Entries that also have an end date, such as SP10090749, have no trailing space.
        combo.Items.Add("SP10090718 Entrada de mercadoria, oriunda de outro Estado, destinada a uso, consumo ou integração no ativo imobilizado, ou utilização de serviço iniciado noutro Estado - Diferencial de alíquota. Artigo 117, I do RICMS/00 01012016 ")
        ' The tokens end with "RICMS/00", "01012016" and "", so the date is the second-last token:
        ' 01/01/2016.
        combo.Items.Add("SP10090719 Ressarcimento de substituição tributária, por estabelecimento de contribuinte substituído. Artigos 269 e 270 do RICMS/00 01012016 ")
        ' Runs of spaces inside the text ("Substituto  em", "substituído.   Artigo") give empty
        ' middle tokens. Only the trailing space affects where the date sits: it is the
        ' second-last token, 01/01/2016.
        combo.Items.Add("SP10090721 Crédito relativo à operação própria do Substituto  em operação interestadual promovida pelo  contribuinte substituído.   Artigo 271 do RICMS/00 01012016 ")
        ' There is a double space before "Artigo". The date is still 01/01/2016, followed by the
        ' trailing space.
        combo.Items.Add("SP10090722 Imposto recolhido mediante guia de recolhimentos especiais nas operações com café cru.  Artigo 344, II do RICMS/00 01012016 ")
        ' Starts 01/01/2016, written with a trailing space.
        combo.Items.Add("SP10090723 Imposto recolhido por guia de recolhimentos especiais pelo abate de gado.  Artigo 367, § 2º e Artigo 381, I do RICMS/00 01012016 ")
        ' Starts 01/01/2016, written with a trailing space.
        combo.Items.Add("SP10090725 Imposto recolhido mediante guia de recolhimentos especiais nas operações com gado em pé.  Artigo 380, II do RICMS/00 01012016 ")
        ' Starts 01/01/2016, written with a trailing space.
        combo.Items.Add("SP10090726 Imposto relativo à entrada de gado em pé originário de outro Estado.  Artigo 381, II do RICMS/00 01012016 ")
        ' Starts 01/01/2016, written with a trailing space.
        combo.Items.Add("SP10090748 Recebimento de crédito do ICMS de estabelecimento fabricante de açúcar ou etanol. Artigo 70-I do RICMS/00 01012016 ")
        ' Two dates and no trailing space: 01/01/2016 to 30/06/2020. SP90090105 and SP90090106
        ' start 01/07/2020, the next day.
        combo.Items.Add("SP10090749 Recolhimento Antecipado do imposto retido incidente sobre as operações próprias - Art. 426-A do RICMS, com IVA-ST. Art. 277, § 3º, 1 do RICMS/00 01012016 30062020")
        ' Same range as SP10090749, 01/01/2016 to 30/06/2020.
        combo.Items.Add("SP10090750 Recolhimento Antecipado do imposto retido incidente sobre as operações próprias - Art. 426-A do RICMS, com Preço Sugerido/Pesquisado. Art. 277, § 3º, 1 do RICMS/00 01012016 30062020")
        ' Starts 01/01/2016 with a trailing space. The description contains "418-A" and
        ' "418-B-III-a", tokens with digits and hyphens.
        combo.Items.Add("SP10090751 Saída de etanol hidratado combustível - EHC promovida por fabricante, cooperativa de produtores ou empresa comercializadora de etanol localizado em território paulista não credenciado nos termos do artigo 418-A para destinatário diverso do indicado no inciso II. Artigo 418-B-III-a do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP10090752 Saída de etanol hidratado combustível - EHC promovida por distribuidor de combustíveis localizado em território paulista não credenciado. Artigo 418-C-II do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP10090753 AMENDOIM - Crédito Outorgado. Artigo 2 do Anexo III do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP10090754 MALTE PARA A FABRICAÇÃO DE CERVEJA OU CHOPE - Crédito Outorgado. Artigo 15 do Anexo III do RICMS/00 01012016 ")
        ' Article 22 appears here as Crédito Presumido from 01/01/2016 with no end. SP10090322 in
        ' the second block covers the same article as Crédito Outorgado from 01/07/2023, also with
        ' no end, so a date after that falls in both ranges.
        combo.Items.Add("SP10090755 FARINHA DE TRIGO E PRODUTOS RESULTANTES DE SUA INDUSTRIALIZAÇÃO - Crédito Presumido. Artigo 22 do Anexo III do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP10090756 AQUISIÇÃO DE LEITE CRU PARA PRODUÇÃO DE QUEIJO OU REQUEIJÃO - Crédito Outorgado. Artigo 24 do Anexo III do RICMS/00 01012016 ")
        ' This FEIJÃO code (article 25) is open from 01/01/2016. SP10090325 covers the same
        ' article from 01/07/2023, so the two ranges overlap from then on.
        combo.Items.Add("SP10090757 FEIJÃO - Crédito Presumido. Artigo 25 do Anexo III do RICMS/00 01012016 ")
        ' The article 27 code here is open from 01/01/2016 and overlaps SP10090327 from
        ' 01/07/2023.
        combo.Items.Add("SP10090758 AVES/PRODUTOS DO ABATE EM FRIGORÍFICO PAULISTA - Crédito Presumido. Artigo 27 do Anexo III do RICMS/00 01012016 ")
        ' Article 28, open from 01/01/2016; SP10090328 adds a second code for it from 01/07/2023.
        combo.Items.Add("SP10090759 AMIDO E FÉCULA DA MANDIOCA - Crédito Presumido. Artigo 28 do Anexo III do RICMS/00 01012016 ")
        ' Article 29, open from 01/01/2016; SP10090329 adds a second code for it from 01/07/2023.
        combo.Items.Add("SP10090760 PRODUTOS DA MANDIOCA - Crédito Presumido. Artigo 29 do Anexo III do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP10090761 CARNE - AQUISIÇÃO PELA INDÚSTRIA - Crédito Outorgado. Artigo 31 do Anexo III do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP10090762 LEITE LONGA VIDA - Crédito Outorgado. Artigo 32 do Anexo III do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP10090763 IOGURTE E LEITE FERMENTADO - Crédito Outorgado. Artigo 33 do Anexo III do RICMS/00 01012016 ")
        ' This entry has the same heading as SP10090758, with "Crédito Outorgado" and article 35
        ' instead. It starts 01/01/2016.
        combo.Items.Add("SP10090764 AVES/PRODUTOS DO ABATE EM FRIGORÍFICO PAULISTA - Crédito Outorgado. Artigo 35 do Anexo III do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP10090765 TUBOS DE PLÁSTICO PARA COLETA DE SANGUE A VÁCUO - Crédito Outorgado. Artigo 39 do Anexo III do RICMS/00 01012016 ")
        ' The same decree appears in SP10090309 from 01/07/2023 as "DECRETO Nº 51.598/07". This
        ' entry starts 01/01/2016 and has no end.
        combo.Items.Add("SP10090766 PRODUTOS ALIMENTÍCIOS - Crédito Presumido. Decreto 51.598/2007 - Regime especial 01012016 ")
        ' The text ends in "110/2007. 01012016 ". The token "110/2007." has a slash and a period,
        ' and the date is the second-last token.
        combo.Items.Add("SP11090704 Repasse a outras unidades federadas relativo a operações interestaduais com combustíveis. Cláusula Vigésima Segunda, § 1°, do Convênio ICMS 110/2007. 01012016 ")
        ' Same range as SP10090749 and SP10090750, 01/01/2016 to 30/06/2020.
        combo.Items.Add("SP11090705 Recolhimento Antecipado do imposto retido incidente sobre as operações subseqüentes - Art. 426-A do RICMS, com IVA-ST. Art. 277, § 3º, 2 do RICMS/00 01012016 30062020")
        ' Runs 01/01/2016 to 30/06/2020, with no trailing space.
        combo.Items.Add("SP11090706 Recolhimento Antecipado do imposto retido incidente sobre as operações subseqüentes - Art. 426-A do RICMS, com Preço Sugerido/Pesquisado. Art. 277, § 3º, 2 do RICMS/00 01012016 30062020")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP11090707 Saída de etanol hidratado combustível - EHC promovida por fabricante, cooperativa de produtores ou empresa comercializadora de etanol localizado em território paulista não credenciado nos termos do artigo 418-A para destinatário suspenso da condição de substituto tributário. Artigo 418-B-III-b do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP11090708 Saída de etanol hidratado combustível - EHC promovida por distribuidor de combustíveis localizado em território paulista não credenciado. Artigo 418-C-II do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP20090805 Operações com café cru: imposto a ser recolhido em período posterior. Artigo 344, III do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP40090207 Entrada de mercadoria, oriunda de outro Estado, destinada a uso, consumo ou integração no ativo imobilizado ou utilização de serviço iniciado fora do território paulista - Diferencial de alíquota. Artigo 117, II do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP40090226 Transferência de crédito do ICMS para cooperativa centralizadora de vendas Artigo 70-I do RICMS/00 01012016 ")
        ' The description contains "1-a)", a token with a closing parenthesis. The date,
        ' 01/01/2016, is still the second-last token.
        combo.Items.Add("SP40090227 Pagamento Antecipado a título de imposto incidente sobre sua própria operação, com IVA-ST. Art. 277, § 2º, 1-a) ou 2 do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP40090228 Pagamento Antecipado a título de imposto incidente sobre sua própria operação, com Preço Sugerido/Pesquisado. Art. 277, § 2º, 1-a) ou 2 do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP40090229 Saída de etanol hidratado combustível - EHC promovida por fabricante, cooperativa de produtores ou empresa comercializadora de etanol localizado em território paulista não credenciado com destino a contribuinte credenciado. Artigo 418-B-II do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP40090230 Diferimento de cana-deaçúcar e outras matérias-primas relacionadas no art. 345 do RICMS/00 para o momento em que ocorrer a entrada no estabelecimento fabricante. Artigo 345 do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP41090203 Pagamento Antecipado do imposto retido incidente sobre as operações subseqüentes, com IVA-ST. Art. 277, § 2º, 1-b) do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP41090204 Pagamento Antecipado do imposto retido incidente sobre as operações subseqüentes, com Preço Sugerido/Pesquisado. Art. 277, § 2º, 1-b) do RICMS/00 01012016 ")
        ' Starts 01/01/2017 with a trailing space, one year after most of the SP block.
        combo.Items.Add("SP50000319 Dedução do ressarcimento de substituição tributária, por estabelecimento de contribuinte substituído (artigos 269 e 270 do RICMS/00), na entrada por devolução ou retorno da mercadoria 01012017 ")
        ' Runs 01/01/2017 to 31/12/2018, with no trailing space, so the end date is the last
        ' token.
        combo.Items.Add("SP50000321 Estorno do crédito de ICMS relativo à operação própria do remetente, anteriormente apropriado conforme artigo 271 do RICMS/00, na entrada por devolução ou retorno da mercadoria 01012017 31122018")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP50090301 Estorno de imposto creditado quando a mercadoria entrada no estabelecimento vier a perecer, deteriorar-se ou for objeto de roubo, furto ou extravio. Artigo 67, I do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP50090305 Estorno do valor do crédito deduzido na guia de recolhimento nas saídas de café cru, em coco ou em grão. Artigo 339, parágrafo único do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP50090306 Estorno do valor do crédito deduzido na guia de recolhimento nas saídas de gado em pé bovino e suíno. Artigo 371, parágrafo único do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP50090309 Uso ou consumo da mercadoria ou serviço destinado à comercialização ou Industrialização. Artigo 67, V do RICMS/00 01012016 ")
        ' The description ends in "RICMS/00.", so the token before the date ends in a period. The
        ' date is 01/01/2016.
        combo.Items.Add("SP90090101 Operação abrangida por Regime Especial solicitado pelo contribuinte (campo informativo de concessão e uso de Regime Especial) - Artigo 479-A do RICMS/00. 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP90090102 Saída por Retorno Simbólico de Produtos Industrializados por Encomenda, pelo estabelecimento industrializador. Artigo 408, II, b) do RICMS/00 01012016 ")
        ' Starts 01/01/2016 with a trailing space.
        combo.Items.Add("SP90090103 Entrada por Retorno Simbólico de Produtos Industrializados por Encomenda, pelo estabelecimento autor da encomenda. Artigo 408, II, b) do RICMS/00 01012016 ")
        ' This entry has no date at all and its text ends in a closing parenthesis. SP90090278
        ' below also has no date and ends in "(NR)".
        combo.Items.Add("SP90090104 Valor correspondente à coluna Isentas/Não tributadas e Outras ( artigos 214 e 215 do RICMS/2000)")
        ' Starts 01/07/2020 with no trailing space, unlike the single-date entries in the first
        ' part of the SP block. The token before the date is "RICMS/00.".
        combo.Items.Add("SP90090105 Informações sobre o cálculo do recolhimento antecipado do imposto retido incidente sobre entradas interestaduais - Art. 426-A do RICMS, com Preço Sugerido/Pesquisado. Art. 277, § 3º, 1 do RICMS/00. 01072020")
        ' Starts 01/07/2020, the day after SP10090749 ends.
        combo.Items.Add("SP90090106 Informações sobre o cálculo do recolhimento antecipado do imposto retido incidente sobre entradas interestaduais - Art. 426-A do RICMS, com IVA-ST. Art. 277, § 3º, 1 do RICMS/00. 01072020")
        ' The last token is "(NR)"; the entry has no date.
        combo.Items.Add("SP90090278 Valor correspondente ao ICMS/ST na condição de substituído ( artigo 278, § 1º, do RICMS/2000). (NR)")

        ' A second SP block starts here. All of its entries begin 01/07/2023, with no end date and
        ' no trailing space.
        combo.Items.Add("SP10090307 INDÚSTRIA DE INFORMÁTICA - Crédito Outorgado – Decreto nº 51.624/07 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090309 PRODUTOS ALIMENTÍCIOS - Crédito Outorgado - DECRETO Nº 51.598/07 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090311 TRANSPORTE - Crédito Outorgado. Artigo 11 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090312 TRANSPORTE AÉREO - Crédito Outorgado. Artigo 12 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090313 LÃ OU PALHA DE AÇO OU FERRO - Crédito Outorgado. Artigo 13 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090314 ADESIVO HIDROXILADO - GARRAFAS PET - Crédito Outorgado. Artigo 14 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090321 OBRAS DE ARTE - Crédito Outorgado. Artigo 21 do Anexo III do RICMS/00 01072023")
        ' This code overlaps SP10090755 for dates from 01/07/2023 onward.
        combo.Items.Add("SP10090322 FARINHA DE TRIGO E PRODUTOS RESULTANTES DE SUA INDUSTRIALIZAÇÃO - Crédito Outorgado. Artigo 22 do Anexo III do RICMS/00 01072023")
        ' This code overlaps SP10090757 for dates from 01/07/2023 onward.
        combo.Items.Add("SP10090325 FEIJÃO - Crédito Outorgado. Artigo 25 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090326 EMBARCAÇÕES DE RECREIO OU DE ESPORTE - Crédito Outorgado. Artigo 26 do Anexo III do RICMS/00 01072023")
        ' This code overlaps SP10090758 and SP10090764 from 01/07/2023 onward.
        combo.Items.Add("SP10090327 AVES/PRODUTOS DO ABATE EM FRIGORÍFICO PAULISTA - Crédito Outorgado. Artigo 27 do Anexo III do RICMS/00 01072023")
        ' This code overlaps SP10090759 from 01/07/2023 onward.
        combo.Items.Add("SP10090328 AMIDO E FÉCULA DA MANDIOCA - Crédito Outorgado. Artigo 28 do Anexo III do RICMS/00 01072023")
        ' This code overlaps SP10090760 from 01/07/2023 onward.
        combo.Items.Add("SP10090329 PRODUTOS DA MANDIOCA - Crédito Outorgado. Artigo 29 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090334 FABRICAÇÃO DE MÓVEIS - Crédito Outorgado. Artigo 34 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090336 PÁ CARREGADEIRA DE RODAS E ESCAVADEIRA HIDRÁULICA - Crédito Outorgado. Artigo 36 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090337 CÁTODO DE COBRE - Crédito Outorgado. Artigo 37 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090338 TUBOS DE AÇO - Crédito Outorgado. Artigo 38 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090340 CARNE - SAÍDA INTERNA - Crédito Outorgado. Artigo 40 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090342 MÁQUINA SEMIAUTOMÁTICA SEM CENTRÍFUGA - Crédito Outorgado. Artigo 42 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090343 CALÇADO - Crédito Outorgado. Artigo 43 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090344 AMIGOS DO BEM - Crédito Outorgado. Artigo 44 do Anexo III do RICMS/00 01072023")
        ' Starts 01/07/2023 with no end.
        combo.Items.Add("SP10090345 BIODIESEL - Crédito Outorgado. Artigo 45 do Anexo III do RICMS/00 01072023")
        ' This is the last SP entry; it starts 01/07/2023 with no end.
        combo.Items.Add("SP10090346 SUCOS - Crédito Outorgado. Artigo 46 do Anexo III do RICMS/00 01072023")

    ElseIf UF = "GO" Then
        ' From this branch on (GO, PR, DF, ES, BA, PA, PI) the fields are separated by "|" as
        ' code|description|start|end. The end field is empty when the code has no end date. For
        ' example, splitting "GO40000029|...|01032015|" on "|" gives four parts, and the last one
        ' is "". All GO dates are 8 digits with the day's leading zero kept.
        combo.Items.Add("GO40000029|Débito do montante do imposto correspondente à diferença de alíquotas, apurado no prazo. – RCTE – Art. 73, § 1º, I|01032015|")
        ' The single quotes around 'obs' and the other punctuation stay inside the description
        ' part; only "|" separates fields. The range starts 01/01/2009 with no end.
        combo.Items.Add("GO10990001|Rec. em transf. referente ao saldo credor acumulado pelo contribuinte enquadrado no Simples Nacional em função das op. não sujeitas a esse regime e do sdo cr do 'obs'.Dec. 6.682/07 - Art. 3, II e § único|01012009|")
        ' Splitting on "|" yields the code, the description, "01012009" and "", so the range is
        ' 01/01/2009 onward.
        combo.Items.Add("GO10990002|Rec. em transf. referente ao saldo remanescente do crédito relativo ao imposto retido por ST, após compensação prevista na IN, no encerramento das atividades do estabelecimento que está transferindo. - IN 877/2007-GSF, Art. 4, §2º|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10999003|Rec. em transf., relativo ao saldo acumulado do cr. out. TECNOPRODUZIR, a compensar pelo imposto devido pela investidora, por operação própria ou de sua respons. Devido por ST. - Lei nº 15.327/05|01012009|")
        ' "31/12/07" inside the description is written with slashes and sits in the second "|"
        ' part, so it is never read as the start or end field. The start is 01/01/2009.
        combo.Items.Add("GO10999004|Rec. em transf., o industrial, com PRODUZIR, que instalou, até 31/12/07, no Norte de Goiás, industrialização do biodiesel, até R$ 6.000.000,00, no valor do investido em infra-estrutura básica da industria. - RCTE - Art. 11, XLIX, 'b' - Anexo IX|01012009|")
        ' GO10999005 is listed twice. The first entry ends 30/04/2015 and the second starts
        ' 01/05/2015, with the legal reference changed from "'d', 2" to "c, 2" and "Reg. 1200"
        ' added.
        combo.Items.Add("GO10999005|Rec. em transf., do industrial alcooleiro enquadrado no programa FOMENTAR ou PRODUZIR, na operação com álcool etílico anidro combustível, relativo saldo credor pelo da aplic. do credito outorgado. - RCTE - Art. 11, XXVI, 'd', 2 - Anexo IX|01012009|30042015")
        ' This second GO10999005 entry starts 01/05/2015. FindString("GO10999005") returns the
        ' first entry, which ends 30/04/2015.
        combo.Items.Add("GO10999005|Rec. em transf., do industrial alcooleiro enquadrado no programa FOMENTAR ou PRODUZIR, na operação com álcool etílico anidro combustível, relativo saldo credor pela aplic. do credito outorgado. Reg. 1200 -RCTE - Art. 11, XXVI, c, 2 - Anexo IX.|01052015|")
        ' Runs 01/01/2009 to 31/12/2012. No later GO10999006 entry follows, so the code has no
        ' range after 2012.
        combo.Items.Add("GO10999006|Rec. em transf., do fornecedor de material à beneficiário do Programa Morada Nova, relativo ao saldo acumulado em decorrência da aplic. do cr. out. no valor constante do doc. denominado 'Cheque Moradia'. - RCTE - Art. 11, XXVII, e § 5º, V, 'a' - Anexo IX|01012009|31122012")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO90999007|Rec. em transf, do fornec. de material à beneficiário do Prog. Morada Nova, relativo ao saldo acumul. em decorrência da aplic. do cr. out. no valor constante do doc. denominado 'Cheque Moradia'. REG. 1200 - RCTE - Art. 11, XXVII, e § 5º, V, 'a' - Anexo IX|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10999008|Rec. em transf. cr. outorg. ao industrial de veículo automotor com PRODUZIR, a ser apropriado desde o inicio das atividades da industria em Goiás, no valor investido em infra-estrutura. - RCTE - Art. 11, XXXVIII, 'c', § 14 a 18 - Anexo IX|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10990009|Rec. em transf., relativo ao saldo acumulado do credito do imposto retido, apropriado para realizar operação com destino a contribuinte do imposto estabelecido em outra UF. - RCTE - Art. 45, II e Art. 46, § 4º - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10990010|Rec. em transf. relativo ao saldo acumulado do cr. do imposto retido pelo desfazimento do negócio ou devolução total ou parcial. - RCTE - Art. 45, VI e Art. 46 § 4º - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10990011|Rec. em transf. cr. acumulado decorrência op. interna realizada p/ contrib industr ou comerciante atacad c/ destino a empresa de constr civil, a órgão da adm pub direta ou a hospital e clínica de saúde - RCTE - Art. 45, X e Art. 46, § 4º - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10990012|Rec. em transf, relativo ao sdo do imp. retido acumul. durante o período de 3 meses consec. no mínimo, em função da sist. do regime de ST e da imposib. de compensação com déb. dec. de sua ativ. sujeita ao pgto normal do imp. - RCTE - Art. 49 - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10990013|Rec. em transf., relativo ao saldo acumulado pela operação e prestação de envio de mercadoria/serviço ao exterior. com remessa proporcional de exportação do montante no período da apuração. - RCTE - Art. 55|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10999014|Rec. em transf., relativo ao saldo acumulado da aplic. do cr. out. ao contribuinte do ICMS que participar com mecenato, a projeto cultural/artístico (GOYAZES) - RCTE - Art. 56, I e Art. 11, XXII - Anexo IX|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10999015|Rec. em transf., ao contribuinte do ICMS que apoiar financeiramente o PROTEGE, relativo ao saldo acumulado da aplic. do cr. out..RCTE - Art. 11, XXXVI, - Anexo IX e Art. 9, II - Lei 14.469RCTE - Art. 56, I e Art. 11, XXXVI - Anexo IX|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10999016|Rec. em transf., ao contribuinte do ICMS que apoiar financeiramente o PROESPORTE, relativo ao saldo acumulado da aplic. do cr. out.. - RCTE - Art. 56, I e Art. 11, XXXVII - Anexo IX|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10990017|Rec. em transf., relativo ao saldo credor permanente na escrita fiscal, decorrente de operação ou prestação sujeita a substituição tributária. (excluídas as situações especificas p/ o Art. 45 do anexo VIII). - RCTE - Art. 56, I, 'a'|01012009|")
        ' Runs 01/01/2009 to 01/02/2010. The end is the first day of a month, so for a February
        ' 2010 period only 01/02/2010 passes the end test and 28/02/2010 does not.
        combo.Items.Add("GO10990018|Rec. em transf. de cr. acumulado em decorrência de operação realizada com mercadoria abrigada por benefício fiscal, quando a legislação tributária permitir a manutenção dos créditos pelas entradas - RCTE - Art. 56, I, 'b'|01012009|01022010")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10991019|Rec. em transf. cr. acumulado em decorrência da contratação de prest de serv de transp correspondentes às op. praticadas pelo contrib substituído no âmbito de proj agro-industrial; - RCTE - Art. 56, II|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10990020|Rec. em transf. cr. acumulado em decorrência aquis de insumo, mat-prima, mat de embal ou de prod intermediário correspondentes às op. praticadas p/ contrib substituído no âmbito de proj agro-industrial; - RCTE - Art. 56, II|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10992021|Rec. em transf. cr. acumulado em decorrência da contratação de prest de serv. de comunicação correspondentes às op. praticadas p/ contrib substituído no âmbito de proj agro-industrial; - RCTE - Art. 56, II|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10993022|Rec. em transf. cr. acumulado em decorrência de aquis energia elétrica utilizados correspondentes às op. praticadas pelo contrib substituído no âmbito de proj agro-industrial; - RCTE - Art. 56, II|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10991023|Rec. em transf., pela prestação de serviços de transporte, por op. com o industrial de veículo automotor ST beneficiário dos cr. out. previstos no Art. 11 XXXVIII do Anexo IX RCTE. - RCTE - Art. 56, III e Art. 3, IV - IN 715/05.|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10993024|Rec. em transf., pelas aquisições de energia elétrica, por op. praticadas com o industrial de veículo automotor substituto tributário beneficiário dos cr. out. previstos no Art. 11 XXXVIII do Anexo IX RCTE. - RCTE - Art. 56, III e Art. 3, IV - IN 715/05.|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10990025|Rec. em transf., pelas aquis. de matéria-prima/material secundário/de acondicionamento, por op. com o industrial de veículo automotor ST beneficiário dos cr. out. previstos no Art. 11 XXXVIII-Anexo IX RCTE. - RCTE - Art. 56, III e Art. 3, IV - IN 715/05.|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10990026|Rec. em transf., rel. à restituição de indéb. trib. decorr. de aquis. de merc. sujeita à ST, na impossibilidade de compens. com déb. devido por op. própria ou de sua respons. por ST, e desde que autorizado caso a caso pelo Sec. da Faz. - RCTE - Art. 56, V|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10990027|Rec. em transf., de outro estabelecimento da própria empresa nos casos em que o contribuinte possuir mais de um estabelecimento no estado. - RCTE - Art. 56-A|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10999028|Rec. em transf., relativo ao saldo acumulado pela aplic. de cr. apropriado em função de concessão por meio de TARE. (cod. exclusivo p/ situações p/ as quais não exista previsão de outro cod específico nesta tabela) - TARE's diversos|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO10009029|Crédito de ICMS informado em documento fiscal emitido pelo contribuinte optante do Simples Nacional, inclusive na devolução, nos termos do art. 23 da LC 123/06 - LC nº 123/2006 e Art. 2º da Resolução CGSN nº 53/08|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40999001|Transf. referente ao saldo remanescente do cr. relativo ao imposto retido por ST, após compensação prevista na IN, no encerramento das ativ. do estabelecimento que está transferindo.IN 877/2007-GSF, Art. 4, §2º|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO90999002|Transf. cr. out. do industrial, com PROODUZIR, que instalou, até 31/12/07, no Norte de Goiás, industrializ. do biodiesel, até R$ 6.000.000,00, no valor do investido em infra-estrutura básica da industria. Reg. 1210|01012009|")
        ' GO90999003 has the same hand-over as GO10999005: one entry up to 30/04/2015, then one
        ' from 01/05/2015 with the reworded reference.
        combo.Items.Add("GO90999003|Transf. cr. out., do industrial alcooleiro enquadrado no programa FOMENTAR ou PRODUZIR, na operação com álcool etílico anidro combustível, relativo saldo credor pelo da aplicação do credito out.. Reg. 1210 - RCTE - Art. 11, XXVI, 'd', 2 - Anexo IX|01012009|30042015")
        ' This second GO90999003 entry starts 01/05/2015, the day after the first ends.
        combo.Items.Add("GO90999003|Transf. cr. out., do industrial alcooleiro enquadrado no programa FOMENTAR ou PRODUZIR, na operação com álcool etílico anidro combustível, relativo saldo credor pela aplicação do credito out.. Reg. 1210. -RCTE - Art. 11, XXVI, c, 2 - Anexo IX|01052015|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO90999004|Transf. cr. do fornec. de material à beneficiário do Prog. Morada Nova, relativo ao saldo acumul. em decorrência da aplicação do cr. out. no valor constante do doc. denominado 'Cheque Moradia'. Reg. 1210 - RCTE - Art. 11, XXVII, e § 5º, V, 'a' - Anexo IX|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO90999005|Transf. cr. out. ao industrial de veículo automotor com PRODUZIR, a ser apropriado desde o inicio das atividades da industria em Goiás, no valor investido em infra-estrutura. Reg. 1210 - RCTE - Art. 11, XXXVIII, 'c' - Anexo IX|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40990006|Transf. de cr. acumulado em decorrência do imposto retido na operação com destino a contribuinte do imposto estabelecido em outra UF e alcançada pela substituição tributária - RCTE - Art. 45, II e Art. 46, § 4º - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40990007|Transf. relativo ao saldo acumulado do credito do imposto retido pelo desfazimento do negócio ou devolução total ou parcial. - RCTE - Art. 45, VI e Art. 46, § 4º - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40990008|Transf. cr. acumulado decorrência op. interna realizada p/ contrib. industrial ou comerciante atacad c/ destino a empresa de constr civil, a órgão da adm pub direta ou a hospital e clínica de saúde - RCTE - Art. 45, X e Art. 46, § 4º - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40990009|Transf., relativo ao sdo do imp. retido acumul. durante o período de 3 meses consec. no mínimo, em função da sist. do regime de ST e da impossib. de compensação com déb. decorrente de sua ativ. sujeita ao pgto normal do imp. - RCTE - Art. 49 - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40990010|Transf., relativo ao saldo acumulado pela operação e prestação de envio de mercadoria/serviço ao exterior. Com remessa proporcional de exportação do montante no período da apuração. - RCTE - Art. 55|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40999011|Transf. de cr. acumulado em decorrência do programa GOYAZES, nos casos autorizados pela legislação. - RCTE - Art. 56, I|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40999012|Transf. de cr. acumulado em decorrência do programa PROESPORTE, nos casos autorizados pela legislação. - RCTE - Art. 56, I|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40999013|Transf. de cr. acumulado em decorrência do programa PROTEGE GOIÁS, nos casos autorizados pela legislação. - RCTE - Art. 56, I|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40990014|Transf., relativo ao saldo credor permanente na escrita fiscal, decorrente de operação ou prestação sujeita a substituição tributária. (excluídas as situações especificas p/ o Art. 45 do anexo VIII). - RCTE - Art. 56, I, 'a'|01012009|")
        ' Same end as GO10990018, 01/02/2010, the first day of that month.
        combo.Items.Add("GO40990015|Transf. de cr. acumulado em decorrência de operação realizada com mercadoria abrigada por benefício fiscal, quando a legislação tributária permitir a manutenção dos cr.s pelas entradas - RCTE - Art. 56, I, 'b'|01012009|01022010")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40992016|Transf. cr. acumulado em decorrência da contratação de prest. de serv. de comunicação correspondentes às op. praticadas p/ contrib substituído no âmbito de proj gro-industrial; - RCTE - Art. 56, II|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40991017|Transf cr. acumulado em decorrência da contratação de prest de serv de transp correspondentes às operações praticadas pelo contrib substituído no âmbito de proj agro-industrial; - RCTE - Art. 56, II|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40993018|Transf cr. acumulado em decorrência de aquis energia elétrica utilizados correspondentes às operações praticadas pelo contrib substituído no âmbito de proj agro-industrial; - RCTE - Art. 56, II|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40990019|Transf cr. acumulado em decorrência aquis de insumo, mat-prima, mat de embal ou de prod intermediário correspondentes às operações praticadas p/ contrib substituído no âmbito de proj agro-industrial; - RCTE - Art. 56, II|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40993020|Transf. cr. acumulado em decorrência da aquis. de energia elétrica, por op. praticadas com o industrial de veíc. automotor substituto tribut. benef. do cr. out. previsto no Art. 11 XXXVIII do Anexo IX RCTE. - RCTE - Art. 56, III e Art. 3, IV - IN 715/05.|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40990021|Transf. cr. acumulado em decorrência da aquisi. de matéria-prima/material sec./de acondicionamento, por op. com o industrial de veíc. automotor ST benef. do cr. out. prev. no Art. 11 XXXVIII do Anexo IX RCTE - RCTE - Art. 56, III e Art. 3, IV - IN 715/05.|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40991022|Transf. cr. acumulado em decorrência da prestação de serviços de transporte, por operações com o industrial de veículo automotor ST benef. do cr. out. prev. no Art. 11 XXXVIII do Anexo IX RCTE. - RCTE - Art. 56, III e Art. 3, IV - IN 715/05.|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40999023|Transf., a outro estabelecimento da própria empresa nos casos em que o contribuinte possuir mais de um estabelecimento no estado. - RCTE - Art. 56-A|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40999024|Transf. de cr. acumulado em decorrência da aplicação do cr. out. do TECNOPRODUZIR - TARE|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO40999025|Transf cr. acum decorrência da aplicação de cr. apropriado em função de concessão por meio de TARE (cod exclusivo p/ situações p/ as quais não exista previsão de outro cod específico nesta tabela) - TARE's diversos|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO50009001|Estorno de crédito de ICMS informado em documento fiscal emitido pelo contribuinte optante do Simples Nacional, nos termos do art. 23 da LC 123/06 - LC nº 123/2006 e Art. 2º da Resolução CGSN nº 53/08|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO90999008|Tranferência de cred. especial/pré-operacional para investimento autorizado por TARE. REG. 1200 RCTE - Art. 19 a 29 - Anexo IX e TARE|01012009|")
        ' GO10909030, GO90999009 and GO90999011 each have an entry ending 30/11/2019 and a
        ' replacement from 01/12/2019. The replacement description drops the fixed amount and
        ' instalments in favour of "condições conforme legislação".
        combo.Items.Add("GO10909030|Recebido em tranf - Saldo do Cr. out. p/ o industrial de veículo automotor benef. do PRODUZIR, que implantar ou ampliar estabel. em GO, equiv. a  R$20.000.000,00, em 20 parcelas mensais, iguais e sucessivas. -RCTE - Art. 11, LVII, 'c' e § 22-A, Anexo IX|01112011|30112019")
        ' This second GO10909030 entry starts 01/12/2019, the day after the first ends.
        combo.Items.Add("GO10909030|Recebido em tranf - Saldo do Cr. out. p/ o industrial de veículo automotor benef. do PRODUZIR, que implantar ou ampliar estabel. em GO (condições conforme legislação) -RCTE - Art. 11, LVII, 'c' e § 22-A, Anexo IX|01122019|")
        ' Starts 01/11/2011 with no end, and has no replacement entry in this list.
        combo.Items.Add("GO10999031|Recebido em tranf - Saldo do cr.out. p/ o industrial de veículo automotor benef. do FOMENTAR, que ampliar estabel. em GO, equiv. a R$120.000.000,00, em 60 parcelas mensais, iguais e sucessivas. -RCTE - Art. 11, LVIII, 'c' e § 22-A, Anexo IX|01112011|")
        ' Starts 01/12/2011 with no end.
        combo.Items.Add("GO10999032|Rec. transf. Cr. out. p/ para a empresa benefic. do PRODUZIR,  que implantar, em GO, empreend. industrial p/ a prod. de componente p/ aeronave/mont. de avião, vl. de R$ 90.000.000,00 a ser util. na implantação. -RCTE - Art. 11, LIX, 'c' e § 22-A, Anexo IX|01122011|")
        ' Runs 01/11/2011 to 30/11/2019.
        combo.Items.Add("GO90999009|Saldo do Cr. out. p/ o industrial de veículo automotor benef. do PRODUZIR, que implantar ou ampliar estabel. em GO, equiv. a  R$20.000.000,00, em 20 parcelas mensais, iguais e sucessivas. -RCTE - Art. 11, LVII, 'c' e § 22-A, Anexo IX|01112011|30112019")
        ' Starts 01/12/2019 and continues GO90999009 without a gap.
        combo.Items.Add("GO90999009|Saldo do Cr. out. p/ o industrial de veículo automotor benef. do PRODUZIR, que implantar ou ampliar estabel. em GO (condições conforme legislação). -RCTE - Art. 11, LVII, 'c' e § 22-A, Anexo IX|01122019|")
        ' Starts 01/11/2011 with no end.
        combo.Items.Add("GO90999010|Transf. do Saldo do Cr. out. p/ o industrial de veículo automotor benef. do FOMENTAR, que ampliar estabel. em GO, equiv. a R$120.000.000,00, em 60 parcelas mensais, iguais e sucessivas. -RCTE - Art. 11, LVIII, 'c' e § 22-A, Anexo IX|01112011|")
        ' Runs 01/12/2011 to 30/11/2019.
        combo.Items.Add("GO90999011|Sd. do Cr. out. p/ para a empresa benefic. do PRODUZIR,  que implantar, em GO, empreend. industrial p/ a prod. de componente p/ aeronave/mont. de avião, vl. de R$ 90.000.000,00 a ser util. na impl. do empreend. -RCTE - Art. 11, LIX, 'c' e § 22-A, Anexo IX|01122011|30112019")
        ' Starts 01/12/2019 and continues GO90999011.
        combo.Items.Add("GO90999011|Sd. do Cr. out. p/ para a empresa benefic. do PRODUZIR,  que implantar, em GO, empreend. industrial p/ a prod. de componente p/ aeronave/mont. de avião (condições conforme legislação) -RCTE - Art. 11, LIX, 'c' e § 22-A, Anexo IX|01122019|")
        ' "calc.  sobre" contains a double space, which is harmless, because only "|" separates
        ' fields. The start is 01/01/2009.
        combo.Items.Add("GO20000000|Estorno de déb. de ICMS ref. ao imposto sujeito à subst. tribut., calc.  sobre a base de calc. de 80% do valor da oper. de aquis. de álcool carburante da usina ou fabricante não beneficiários do Fomentar/Produzir - RCTE Art. 12, §1º e §3º do Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO11000000|Crédito do ICMS retido, indicado na nota fiscal que acobertar a oper. de retorno da mercadoria, no caso de desfazimento do negócio ou de devolução total ou parcial, em substituição a nota fiscal de ressarcimento - RCTE - Art. 47, § 3º - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO71100000|Débito especial referente a apuração do imposto devido por substituição tributária relativamente à operação anterior - RCTE - Art. 14 e 15 - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO71100002|Fica solidariamente obrigado ao pagamento do imposto devido por substituição tributária o contribuinte estabelecido em Goiás que adquirir mercadoria cujo imposto não tenha sido retido - RCTE - Art. 35 - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO71100003|Pagamento do ICMS substituição tributária pelo importador varejista quanto à mercadoria relacionada no Apêndice II, quando este assuma a condição de substituto tributário - RCTE - Art. 53, § único, I - Anexo VIII|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("GO71101001|Responsabilidade pelo pagamento do imposto devido pela prestação de serviço de transporte de mercadoria que contratar ou entregar a prestador autônomo em prestação que se iniciar em Goiás - RCTE - Art. 24 - Anexo VIII|01012009|")
        ' This range ends 31/07/2013. GO41100000, from 01/08/2013, carries nearly the same
        ' description under a different code.
        combo.Items.Add("GO71100004|Pag. do ICMS ST pelo adq. de mercadoria de contrib. que obteve medida jud. liminar susp. a aplic. da sub. trib., ou de contrib. sediado em outra UF que não seja signatar. do corresp. convênio/prot. ou fez a sua denúncia. RCTE-Art. 53,§ ún., II- Anexo VIII|01012009|31072013")
        ' Starts 01/02/2013 with no end.
        combo.Items.Add("GO90999012|Transf. do créd. outorg p/ o benef. do Incentivo à Instalação de Empresas Ind. Montadoras em GO - PROGREDIR ou do incentivo Apoio à Instalação de Central Única de Dist. de Produtos em GO – CENTROPRODUZIR. Mediante  TARE  RCTE – Art. 11, LXIV, Anexo IX|01022013|")
        ' Starts 01/01/2012 with no end.
        combo.Items.Add("GO10900033|Rec. em transf. saldo acumulado em decorrência do imposto retido na operação em que o remetente pratica alíquota superior à aplicável pelo destinatário da mercadoria sujeita à ST. -RCTE - Art. 45, IX e Art. 46, § 4º - Anexo VIII|01012012|")
        ' Starts 01/01/2012, like GO10900033.
        combo.Items.Add("GO40900026|Transf. de saldo acumulado em decorrência do imposto retido na operação em que o remetente pratica alíquota superior à aplicável pelo destinatário da mercadoria sujeita à ST. -RCTE - Art. 45, IX e Art. 46, § 4º - Anexo VIII|01012012|")
        ' GO41100000 appears twice, and the later range is added first. This entry runs from
        ' 01/08/2013 with no end. The entry added further down covers 01/01/2009 to 31/07/2013.
        ' List order says nothing about date order.
        combo.Items.Add("GO41100000|Pag. do ICMS ST pelo adq. de mercadoria de contrib. que obteve medida jud. liminar susp. a aplic. da sub. trib., ou de contrib. sediado em outra UF que não seja signatar. do corresp. convên./prot. ou fez a sua denúncia. RCTE-Art. 53, § ún., II- Anexo VIII|01082013|")
        ' GO71003005 runs to 31/08/2014 here. A second entry further down starts 01/09/2014 and
        ' adds distribution charges to the description.
        combo.Items.Add("GO71003005|ICMS ST pela operação anterior relativo aos encargos de conexão e/ou transmissão quando a energia elétrica for adquirida em ambiente de contratação livre. Art. 30-A, I e II, combinado com §2º, II e III e §6º, II, todos do Anexo VIII do RCTE.|01092012|31082014")
        ' Starts 01/09/2012 with no end, the same start as the first GO71003005 entry.
        combo.Items.Add("GO71003006|ICMS ST pela operação anterior incidente na aquisiçãode energia elétrica em ambiente de contratação livre. Art. 30-A, I e II, combinado com §2º, I e §6º, I, todos do Anexo VIII do RCTE.|01092012|")
        ' This older GO41100000 range is 01/01/2009 to 31/07/2013. FindString("GO41100000")
        ' returns the entry added earlier, the one from 01/08/2013.
        combo.Items.Add("GO41100000|Pag. do ICMS ST pelo adq. de mercadoria de contrib. que obteve medida jud. liminar susp. a aplic. da sub. trib., ou de contrib. sediado em outra UF que não seja signatar. do corresp. convên./prot. ou fez a sua denúncia. RCTE-Art. 53, § ún., II- Anexo VIII|01012009|31072013")
        ' Starts 01/12/2013 with no end.
        combo.Items.Add("GO10000034|Recebido em transf. o Cr. out. para a empresa industrial produtora de grupos geradores de energia elét., benef. do PRODUZIR, equiv. ao valor definido no art. 11, LX, c. -RCTE - Art. 11, LX, 'c' e § 22-A, Anexo IX|01122013|")
        ' Starts 01/12/2013, like GO10000034.
        combo.Items.Add("GO90000013|Transferência do Cr. out. para a empresa industrial produtora de grupos geradores de energia elét., benef. do PRODUZIR, equiv. ao valor definido no art. 11, LX, c. -RCTE - Art. 11, LX, 'c' e § 22-A, Anexo IX|01122013|")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("GO41100001|ICMS devido por Substituição Tributária decorrente da solidariedade do contribuinte goiano que adquirir mercadoria cujo imposto não tenha sido retido, e que seja signatário de TARE para apuração e pagto. por período. RCTE - Art. 77 e Art. 35 do Anexo VIII|01052014|")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("GO40009027|Crédito acumulado do ICMS  utilizado para a quitação de débitos relacionados com o ICMS, conforme Programa Incentivo à Regularização Fiscal de Empresas no Estado de Goiás – Regulariza. Lei nº 18.459/14 e Art. 15 da IN nº 1182/14-GSF.|01052014|")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("GO40009028|Transferência de Crédito do ICMS para a quitação de débitos relacionados com o ICMS, conforme Programa Incentivo à Regularização Fiscal de Empresas no Estado de Goiás – Regulariza. Lei nº 18.459/14 e Art. 15 da IN nº 1182/14-GSF.|01052014|")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("GO41009002|Crédito acumulado do ICMS  utilizado para a quitação de débitos relacionados com o ICMS, conforme Programa Incentivo à Regularização Fiscal de Empresas no Estado de Goiás – Regulariza. Lei nº 18.459/14 e Art. 15 da IN nº 1182/14-GSF.|01052014|")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("GO41009003|Transferência de Crédito do ICMS para a quitação de débitos relacionados com o ICMS, conforme Programa Incentivo à Regularização Fiscal de Empresas no Estado de Goiás – Regulariza. Lei nº 18.459/14 e Art. 15 da IN nº 1182/14-GSF.|01052014|")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("GO99999000|Crédito acumulado do ICMS  utilizado para a quitação de débitos relacionados com o ICMS, conforme Programa Incentivo à Regularização Fiscal de Empresas no Estado de Goiás – Regulariza. Origem registro 1200. Lei nº 18.459/14 e Art. 15 da IN nº 1182/14-GSF.|01052014|")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("GO99999001|Transferência de Crédito do ICMS para a quitação de débitos relacionados com o ICMS, conforme Programa Incentivo à Regularização Fiscal de Empresas no Estado de Goiás – Regulariza. Origem registro 1200. Lei nº 18.459/14 e Art. 15 da IN nº 1182/14-GSF.|01052014|")
        ' Starts 01/05/2014 with no end.
        combo.Items.Add("GO99999002|Crédito do ICMS recebido em transferência para a quitação de débitos relac. com o ICMS, conforme Programa Incentivo à Regularização Fiscal de Empresas no Estado de Goiás – Regulariza. Destino registro 1200. Lei nº 18.459/14 e Art. 15 da IN nº 1182/14-GSF.|01052014|")

        ' This second GO71003005 entry starts 01/09/2014, the day after the first ends.
        combo.Items.Add("GO71003005|ICMS ST pela operação anterior rel. aos encargos de transmissão e/ou conexão e aos encargos de distrib. e/ou conexão qdo. a energia elétrica for adquir. em ambiente de contratação livre. Art. 30-A, I e II; §2º, II e III; e §6º, II - Anexo VIII do RCTE.|01092014|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("GO90999014|Rec. em transf., do industrial alcooleiro enquadrado no programa FOMENTAR ou PRODUZIR, na oper. com álcool etílico anidro combustível, relat. sd. credor pela aplic. do cred. out., para contrib. benefic. desses programas. RCTE, Art. 11, XXVI, c-1, Anexo IX|01012015|")
        ' Starts 01/12/2015 with no end.
        combo.Items.Add("GO10009035|Credito do ICMS recebido em transferência, ref. ao cr. outorgado p/ o estab. benef. do PRODUZIR/FOMENTAR que promover a industrial. de prod. comest. result. de abate de aves. RCTE - Art. 12, IX do Anexo IX|01122015|")
        ' Starts 01/12/2015, like GO10009035.
        combo.Items.Add("GO99099003|Transferência do credito do ICMS, ref. ao cr. outorgado p/ o estab. benef. do PRODUZIR/FOMENTAR que promover a industrial. de prod. comest. result. de abate de aves. RCTE - Art. 12, IX do Anexo IX|01122015|")
        ' This code is valid only from 01/01/2016 to 31/03/2016.
        combo.Items.Add("GO40000030|Débito da diferença entre as alíquotas, para Goiás, nas operações e prestações que destinem bens e serviços a consumidor final, não contribuinte do ICMS, localizado em outra UF. (Apurado no prazo) Convênio ICMS 93/15, Cláus. décima, inciso II|01012016|31032016")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("GO71100007|Débito referente a apuração do imposto devido por substituição tributária relativamente à operação anterior, feita mediante a escrituração regular do documento fiscal de entrada (p/ empresa sem TARE para apurar de outra forma). RCTE – Art. 14, Anexo VIII.|01012015|")
        ' Starts 01/09/2016 with no end.
        combo.Items.Add("GO71101008|Responsabilidade pelo pagamento do imposto devido na prestação de serviço de transporte de carga que contratar ou entregar por conta e ordem de terceiro, executada por qualquer transportador pessoa jurídica. - RCTE - Art. 17-A, Anexo VIII e IN 1298/16-GSF|01092016|")
        ' Starts 01/02/2017 with no end.
        combo.Items.Add("GO40101031|ICMS incidente na prestação de serviço de transporte de produtos derivados do milho, na hipótese em que a empresa beneficiária do incentivo do PRODUZIR for a substituta tributária pela prestação de serviço de transporte. Art. 23, § 7º Dec. 5265/00.|01022017|")
        ' Starts 01/07/2017 with no end.
        combo.Items.Add("GO40009032|Crédito acumulado do ICMS utilizado para a quitação de débitos relacionados com o ICMS, conforme medidas facilitadoras para quitação de débitos para com a fazenda pública estadual. Lei nº 19.738/17 e Art. 15 IN nº 1348/17-GSF.|01072017|")
        ' Starts 01/07/2017 with no end.
        combo.Items.Add("GO40009033|Transferência de Crédito do ICMS para a quitação de débitos relacionados com o ICMS, conforme medidas facilitadoras para quitação de débitos para com a fazenda pública estadual. Lei nº 19.738/17 e Art. 15 IN nº 1348/17-GSF.|01072017|")
        ' Starts 01/07/2017 with no end.
        combo.Items.Add("GO41009004|Crédito acumulado do ICMS utilizado para a quitação de débitos relacionados com o ICMS, conforme medidas facilitadoras para quitação de débitos para com a fazenda pública estadual. Lei nº 19.738/17 e Art. 15 IN nº 1348/17-GSF.|01072017|")
        ' Starts 01/07/2017 with no end.
        combo.Items.Add("GO41009005|Transferência de Crédito do ICMS para a quitação de débitos relacionados com o ICMS, conforme medidas facilitadoras para quitação de débitos para com a fazenda pública estadual. Lei nº 19.738/17 e Art. 15 IN nº 1348/17-GSF.|01072017|")
        ' Starts 01/07/2017 with no end.
        combo.Items.Add("GO99999004|Crédito acumulado do ICMS utilizado para a quitação de débitos relacionados com o ICMS, conforme medidas facilitadoras para quitação de débitos para com a fazenda pública estadual. Origem registro 1200. Lei nº 19.738/17 e Art. 15 IN nº 1348/17-GSF.|01072017|")
        ' Starts 01/07/2017 with no end.
        combo.Items.Add("GO99999005|Transferência de Crédito do ICMS para a quitação de débitos relacionados com o ICMS, conforme medidas facilitadoras para quitação de débitos para com a fazenda pública estadual. Origem registro 1200. Lei nº 19.738/17 e Art. 15 IN nº 1348/17-GSF.|01072017|")
        ' This is the last GO entry; it starts 01/07/2017 with no end.
        combo.Items.Add("GO99999006|Crédito do ICMS recebido em transferência para a quitação de débitos relac. com o ICMS, conforme medidas facilitadoras para quitação de débitos para com a fazenda pública estadual. Destino registro 1200. Lei nº 19.738/17 e Art. 15 IN nº 1348/17-GSF.|01072017|")

    ElseIf UF = "PR" Then

        ' The PR descriptions use "; " fields as MG does but without the "Resp.:" and "Apur.:"
        ' labels, inside the "|" layout. Splitting the description part on "; " gives six fields.
        ' The range starts 01/01/2009 with no end.
        combo.Items.Add("PR20000001|Estorno de débito; Operação própria; Própria; A apurar; Mercadoria; Venda ambulante (CFOPs 5103, 6103, 5104, 6104)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PR20000002|Estorno de débito; Operação própria; Própria; A apurar; Mercadoria; Nota fiscal concomitante com Cupom Fiscal (CFOPs 5929, 6929)|01012009|")
        ' Starts 01/03/2015 with no end, and "Transporte" is the fifth field.
        combo.Items.Add("PR20001003|Estorno de débito; Operação própria; Própria; A apurar; Transporte; Imposto recolhido antecipadamente|01032015|")


    ElseIf UF = "DF" Then

        ' Runs 01/01/2018 to 28/02/2019. DF10001401 below starts 01/01/2019, so for 15/02/2019
        ' both codes are in range.
        combo.Items.Add("DF10000401|Outro crédito Operação Própria: ICMS - ST pago pela aquisição se serviço de transporte de transportador não inscrito no CFDF.|01012018|28022019")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF10000403|Outro crédito Operação Própria: ICMS próprio não apropriado pelo declarante/substituído no registro das aquisições de produtos sujeitos à ST, nos casos em que a venda interna presumida pela ST não se efetivou.|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF10000404|Outro crédito Operação Própria: ressarcimento de valor de ICMS -ST pago pelo declarante/substituído/adquirente na aquisição de produtos sujeitos à ST  nos casos em que  a venda interna presumida pela ST não se efetivou.|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF10000409|Outro crédito Operação Própria: valor pago ou a recolher referente ao ICMS antecipado código de receita 1566|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF10000423|Outro crédito Operação Própria: crédito presumido/outorgado - transportadoras e outros|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF10000428|Outro crédito Operação Própria: créditos recebidos em transferência de outro estabelecimento do declarante ou de terceiro|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF10000499|Outros créditos Operação Própria|01012018|")

        ' "DF:  referentes" contains a double space inside the description, which does not affect
        ' the "|" split. The start is 01/01/2018.
        combo.Items.Add("DF11000700|Outros Créditos de ICMS-ST devido pelas saídas para o DF:  referentes a ressarcimento de ST com autorização do Fisco|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF11000701|Outros Créditos de ICMS-ST devido pelas saídas para o DF:  referentes a recolhimentos antecipados|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF11000703|Outros Créditos de ICMS-ST devido pelas saídas para o DF|01012018|")

        ' This DF12 group ends 28/02/2019, while the DF22, DF42 and DF52 groups below end
        ' 31/12/2018.
        combo.Items.Add("DF12090800|Outros Créditos na apuração do DIFAL da EC87/2015 devido na origem (DF)|01012018|28022019")
        ' Runs 01/01/2018 to 28/02/2019.
        combo.Items.Add("DF12090810|Outros Créditos na apuração do DIFAL da EC87/2015 devido no destino (DF)|01012018|28022019")
        ' Runs 01/01/2018 to 28/02/2019.
        combo.Items.Add("DF12090820|Outros Créditos na apuração do FCP - Operação Própria - devido nas saídas para o DF|01012018|28022019")
        ' Runs 01/01/2018 to 28/02/2019.
        combo.Items.Add("DF12090830|Outros Créditos na apuração do FCP - ST - devido nas saídas para o DF|01012018|28022019")
        ' Runs 01/01/2018 to 28/02/2019.
        combo.Items.Add("DF12090840|Outros Créditos na apuração do FCP - DIFAL - devido nas aquisições interestaduais do DF de uso/consumo e ativo|01012018|28022019")

        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF20000502|Estorno de débito Operação Própria: destaque indevido de ICMS nas saídas internas do declarante/substituído com produtos sujeitos à ST|01012018|")
        ' DF20000520 ends 31/05/2019 here. It is added again further down from 01/06/2019 with a
        ' different description, about FCP recovery on returns of internal sales.
        combo.Items.Add("DF20000520|Estorno de débito Operação Própria: valor adiconal do ICMS referente ao Fundo de Combate à Pobreza lançado como 'Outras Obrigações do ICMS'.|01012018|31052019")
        ' Runs 01/01/2018 to 31/05/2019. No later DF20000521 entry follows.
        combo.Items.Add("DF20000521|Estorno de débito Operação Própria:  estorno de débito referente às saídas que se deram pela sistemática da Lei 5.005/2012.|01012018|31052019")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF20000523|Estorno de débito Operação Própria:  estorno de débito referente ao valor pago de DIFAL na aquisição interestadual de uso/consumo e de ativo cujas mercadorias foram devolvidas ao fornecedor|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF20000599|Outros estornos de débitos Operação Própria|01012018|")

        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF21000700|Estorno de Débito de ICMS-ST devido pelas saídas para o DF:  Referentes a desfazimento/cancelamento/devolução de vendas cujas mercadorias não transitaram pelo estabelecimento do destinatário/substituído|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF21000701|Outros Estornos de Débitos de ICMS-ST devido pelas saídas para o DF|01012018|")

        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF22090800|Estorno de Débito na apuração do DIFAL da EC87/2015 devido na origem (DF)|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF21090810|Estorno de Débito na apuração do DIFAL da EC87/2015 devido no destino (DF)|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF22090820|Estorno de Débito na apuração do FCP - Operação Própria - devido nas saídas para o DF|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF22090830|Estorno de Débito na apuração do FCP - ST - devido nas saídas para o DF|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF22090840|Estorno de Débito na apuração do FCP - DIFAL - devido nas aquisições interestaduais do DF de uso/consumo e ativo|01012018|31122018")

        ' Starts 01/01/2018 with no end. DF40001100, from 01/06/2019, covers the freight part, and
        ' both are open-ended.
        combo.Items.Add("DF40000100|Outro débito Operação Própria: DIFAL devido nas aquisições interestaduais de material de uso/consumo e de ativo.|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF40000101|Outro débito Operação Própria: transferência de crédito de ICMS (saldo credor do estabelecimento declarante) para outro estabelecimento da empresa declarante ou para terceiros|01012018|")
        ' ChrW(160) puts a non-breaking space between "diferença" and "entre". A text search for
        ' "diferença entre" with an ordinary space misses this item.
        combo.Items.Add("DF40000115|Outro débito Operação Própria: diferença" & ChrW(160) & "entre a alíquota interna e interestadual nas aquisições interestaduais de mercadorias para comercialização ou industrialização por optantes do SIMPLES NACIONAL|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF40000199|Outros débitos Operação Própria|01012018|")

        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF41000700|Outros Débitos de ICMS-ST devido pelas saídas para o DF|01012018|")

        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF42090800|Outros Débitos na apuração do DIFAL da EC87/2015 devido na origem (DF)|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF42090810|Outros Débitos na apuração do DIFAL da EC87/2015 devido no destino (DF)|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF42090820|Outros Débitos na apuração do FCP - Operação Própria - devido nas saídas para o DF|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF42090830|Outros Débitos na apuração do FCP - ST - devido nas saídas para o DF|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF42090840|Outros Débitos na apuração do FCP - DIFAL - devido nas aquisições interestaduais do DF de uso/consumo e ativo|01012018|31122018")

        ' Here an ordinary space is followed by ChrW(160), so two blank characters sit between
        ' "saídas" and "se". DF50000227 below has the same pair. Normalising only ordinary spaces
        ' leaves the U+00A0 in place.
        combo.Items.Add("DF50000220|Estorno de crédito Operação Própria: referentes a mercadorias cujas saídas " & ChrW(160) & "se deram com não-incidência do ICMS|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF50000223|Estorno de crédito Operação Própria: mercadorias deterioradas/roubadas/incineradas/inutilizadas ou outros casos em que as mercadorias não serão mais objeto de saídas que configurem fato gerador do ICMS|01012018|")
        combo.Items.Add("DF50000227|Estorno de crédito Operação Própria:  estorno proporcional de crédito referente às mercadorias cujas saídas " & ChrW(160) & "se deram com redução da base de cálculo.|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF50000299|Outros estornos de créditos Operação Própria|01012018|")

        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF51000700|Outros Estornos de Créditos de ICMS-ST devido pelas saídas para o DF|01012018|")

        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF52090800|Estorno de Crédito na apuração do DIFAL da EC87/2015 devido na origem (DF)|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF52090810|Estorno de Crédito na apuração do DIFAL da EC87/2015 devido no destino (DF)|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF52090820|Estorno de Crédito na apuração do FCP - Operação Própria - devido nas saídas para o DF|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF52090830|Estorno de Crédito na apuração do FCP - ST - devido nas saídas para o DF|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF52090840|Estorno de Crédito na apuração do FCP - DIFAL - devido nas aquisições interestaduais do DF de uso/consumo e ativo|01012018|31122018")

        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF60000600|Dedução Operação Própria: programa de incentivo à cultura de que trata a Lei 5.021/2013|01012018|")
        ' Starts 01/01/2018 with no end.
        combo.Items.Add("DF60000699|Outras deduções Operação Própria|01012018|")

        ' This DF72 group is valid only from 01/01/2018 to 28/02/2018.
        combo.Items.Add("DF72090901|Outras obrigações do ICMS: ICMS da substituição tributária pelas aquisições de produtos sujeitos a ST de Estados não signatários|01012018|28022018")
        ' Its receita number 1325 reappears in DF70001325, which runs through all of 2018, so the
        ' two ranges overlap in January and February 2018.
        combo.Items.Add("DF72090904|Outras obrigações do ICMS: ICMS importação  Cod. Receita 1325|01012018|28022018")
        ' Receita 1566 reappears in DF70001566, which overlaps this entry in January and February
        ' 2018.
        combo.Items.Add("DF72090905|Outras obrigações do ICMS: ICMS antecipado - Cod. Receita 1566|01012018|28022018")
        ' Valid from 01/01/2018 to 28/02/2018.
        combo.Items.Add("DF72090906|Outras obrigações do ICMS: FCP Operação Própria - valor resultante da alíquota adicional do ICMS Próprio referente ao Fundo de Combate à Pobreza|01012018|28022018")
        ' Valid from 01/01/2018 to 28/02/2018.
        combo.Items.Add("DF72090907|Outras obrigações do ICMS: FCP ST - valor resultante da alíquota adicional do ICMS ST referente ao Fundo de Combate à Pobreza|01012018|28022018")
        ' Valid from 01/01/2018 to 28/02/2018.
        combo.Items.Add("DF72090908|Outras obrigações do ICMS: FCP DIFAL - valor resultante da alíquota adicional do DIFAL (aquisição interestadual de uso/cosumo e ativo) referente ao Fundo de Combate à Pobreza|01012018|28022018")
        ' Valid from 01/01/2018 to 28/02/2018.
        combo.Items.Add("DF72090925|Outras obrigações do ICMS: ICMS retido pela aquisição de serviço de transporte iniciado no DF cujo transportador não é inscrito no DF.|01012018|28022018")
        ' Valid from 01/01/2018 to 28/02/2018.
        combo.Items.Add("DF72090930|Outras obrigações do ICMS: ICMS retido pela aquisição de serviço de comunicação prestado no DF cujo prestador não é inscrito no DF.|01012018|28022018")
        ' Valid from 01/01/2018 to 28/02/2018.
        combo.Items.Add("DF72090990|Outras obrigações do ICMS|01012018|28022018")

        ' Runs 01/02/2018 to 31/12/2018.
        combo.Items.Add("DF21000730|Estorno de Débito de ICMS-ST devido pelas saídas para o DF:  Parcela do ICMS-ST destacado referente ao FCP|01022018|31122018")
        ' DF50000230 covers February 2018 here (01/02/2018 to 28/02/2018). It is listed again
        ' further down for 01/03/2018 to 31/12/2018, with "ICMS-ST" changed to "ICMS" in the
        ' description.
        combo.Items.Add("DF50000230|Estorno de Crédito Operação Própria: Parcela do ICMS-ST destacado referente ao FCP|01022018|28022018")
        ' Runs 01/02/2018 to 31/12/2018, like DF21000730.
        combo.Items.Add("DF51000730|Estorno de Crédito ICMS-ST devido pelas saídas para o DF:  Parcela do ICMS-ST destacado referente ao FCP|01022018|31122018")

        ' This DF70001 group covers 01/01/2018 to 31/12/2018 only. From 01/01/2019 most of these
        ' descriptions reappear under DF70000 codes with the same last digits, for example
        ' DF70001325 becomes DF70000325. FCP-ST 1558 moves to DF71000558 instead.
        combo.Items.Add("DF70001325|Débito especial de ICMS: ICMS devido nas Importações (Cód. Receita 1325)|01012018|31122018")
        ' DF70000557 continues this text from 01/01/2019.
        combo.Items.Add("DF70001557|Débito especial de ICMS: FCP próprio devido nas operações internas DF (Cód. Receita 1557)|01012018|31122018")
        ' The description matches the first DF71000558 entry word for word. This code ends
        ' 31/12/2018.
        combo.Items.Add("DF70001558|Débito especial de ICMS: FCP ST devido nas operações internas DF (Cód. Receita 1558)|01012018|31122018")
        ' DF70000559 continues this text from 01/01/2019 to 28/02/2019.
        combo.Items.Add("DF70001559|Débito especial de ICMS: FCP devido pelo estoque final - encerramento de atividade (Cód. Receita 1559)|01012018|31122018")
        ' DF70000560 continues this text from 01/01/2019 with no end.
        combo.Items.Add("DF70001560|Débito especial de ICMS: FCP sobre o ICMS antecipado (Cód. Receita 1560)|01012018|31122018")
        ' DF70000561 continues this text from 01/01/2019 with no end.
        combo.Items.Add("DF70001561|Débito especial de ICMS: FCP sobre o ICMS importação (Cód. Receita 1561)|01012018|31122018")
        ' DF70001563 ends 31/12/2018 here. It is added again further down from 01/06/2019 with a
        ' description limited to the freight part of DIFAL.
        combo.Items.Add("DF70001563|Débito especial de ICMS: FCP devido ao DF referente ao DIFAL nas aquisições interestaduais  de uso/consumo e ativo (Código de Receita 1563)|01012018|31122018")
        ' DF70000566 continues this text from 01/01/2019.
        combo.Items.Add("DF70001566|Débito especial de ICMS: ICMS antecipado (Cód. Receita 1566)|01012018|31122018")
        ' Ends 31/12/2018. DF71001568 covers the transport case from 01/01/2019.
        combo.Items.Add("DF70001568|Débito especial de ICMS: ICMS-ST devido ao DF nas aquisições de serviço de transporte de transportador não inscrito no CFDF (Cód. Receita 1568)|01012018|31122018")
        ' Ends 31/12/2018. No entry in this list carries its communication-service text from 2019
        ' on.
        combo.Items.Add("DF70011568|Débito especial de ICMS: ICMS-ST devido ao DF nas aquisições de serviços de comunicação de prestadores não inscritos no CFDF (Cód. Receita 1568)|01012018|31122018")
        ' Ends 31/12/2018. DF71000568 covers the non-signatory case from 01/01/2019.
        combo.Items.Add("DF70021568|Débito especial de ICMS: ICMS-ST devido ao DF nas aquisições interestaduais de produtos sujeitos a ST de Estados não signatários (Cód. Receita 1568)|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF70999999|Débito especial de ICMS: Outras obrigações do ICMS|01012018|31122018")

        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF61000799|ICMS -ST - Outras deduções|01012018|31122018")
        ' Valid from 01/01/2018 to 31/12/2018.
        combo.Items.Add("DF71000799|Débito especial de ICMS-ST|01012018|31122018")

        ' This second DF50000230 entry runs 01/03/2018 to 31/12/2018. With the first entry, the
        ' code is covered from 01/02/2018 to 31/12/2018 without a gap.
        combo.Items.Add("DF50000230|Estorno de Crédito Operação Própria: Parcela do ICMS destacado referente ao FCP|01032018|31122018")


        ' Starts 01/01/2019 with no end.
        combo.Items.Add("DF10000436|Outro crédito Operação Própria: crédito não apropriado na aquisição de uso/consumo e de ativo cujas mercadorias foram, posteriormente, devolvidas ao fornecedor|01012019|")
        ' Starts 01/01/2019 with no end.
        combo.Items.Add("DF10000437|Outro crédito Operação Própria: crédito não apropriado na aquisição de mercadorias para comercialização que foram, posteriormente, devolvidas ao fornecedor|01012019|")
        ' Starts 01/01/2019 with no end.
        combo.Items.Add("DF20000115|Estorno de débito Operação Própria: estorno de débito referente ao valor pago de DIFAL na aquisição de mercadorias por empresa do SIMPLES NACIONAL que foram, posteriormente, devolvidas ao fornecedor|01012019|")
        ' Starts 01/01/2019 with no end.
        combo.Items.Add("DF20000566|Estorno de débito Operação Própria: estorno de débito referente ao valor pago de ICMS antecipado na aquisição de mercadorias por empresa do SIMPLES NACIONAL que foram, posteriormente, devolvidas ao fornecedor|01012019|")
        ' Starts 01/01/2019 and follows on from DF70001325.
        combo.Items.Add("DF70000325|Débito especial de ICMS: ICMS devido nas Importações (Cód. Receita 1325)|01012019|")
        ' Starts 01/01/2019 and follows on from DF70001557.
        combo.Items.Add("DF70000557|Débito especial de ICMS: FCP próprio devido nas operações internas DF (Cód. Receita 1557)|01012019|")
        ' Runs 01/01/2019 to 28/02/2019.
        combo.Items.Add("DF70000559|Débito especial de ICMS: FCP devido pelo estoque final - encerramento de atividade (Cód. Receita 1559)|01012019|28022019")
        ' Starts 01/01/2019 with no end.
        combo.Items.Add("DF70000560|Débito especial de ICMS: FCP sobre o ICMS antecipado (Cód. Receita 1560)|01012019|")
        ' Starts 01/01/2019 with no end.
        combo.Items.Add("DF70000561|Débito especial de ICMS: FCP sobre o ICMS importação (Cód. Receita 1561)|01012019|")
        ' Starts 01/01/2019 with no end.
        combo.Items.Add("DF70000563|Débito especial de ICMS: FCP devido ao DF referente ao DIFAL nas aquisições interestaduais  de uso/consumo e ativo (Cód. Receita 1563)|01012019|")
        ' Runs 01/01/2019 to 28/02/2019.
        combo.Items.Add("DF70000851|Débito especial de ICMS: FITUR/DF - Fundo de fomento à Indústria do Turismo do DF (FITUR - Cód. Receita 7851)|01012019|28022019")
        ' Runs 01/01/2019 to 28/02/2019.
        combo.Items.Add("DF70000855|Débito especial de ICMS: Programa de Incentivo Bolsa Universitária (Cód. Receita 7855)|01012019|28022019")
        ' DF71000558 runs to 30/04/2019 here. A second entry from 01/05/2019, with "ICMS-ST" in
        ' its description, is added further down.
        combo.Items.Add("DF71000558|Débito especial de ICMS: FCP ST devido nas operações internas DF (Cód. Receita 1558)|01012019|30042019")
        ' Starts 01/01/2019 with no end.
        combo.Items.Add("DF71000568|Débito Especial ICMS-ST devido ao DF nas aquisições oriundas de Estados não signatários de protocolo ou convênio (Cód. Receita 1568)|01012019|")
        ' Starts 01/01/2019 with no end.
        combo.Items.Add("DF71001568|Débito Especial ICMS-ST devido ao DF nas aquisições de serviços de transporte de transportador não inscrito no CFDF (Cód. Receita 1568)|01012019|")
        ' Starts 01/01/2019 but is added after DF71 codes.
        combo.Items.Add("DF70000566|Débito especial de ICMS: ICMS antecipado (Cód. Receita 1566)|01012019|")
        ' Starts 01/01/2019 with no end and overlaps DF10000401 until 28/02/2019.
        combo.Items.Add("DF10001401|Outro crédito Operação Própria: ICMS - ST pago pela aquisição de serviço de transporte de transportador não inscrito no CFDF|01012019|")
        ' This second DF71000558 entry starts 01/05/2019. FindString returns the first entry,
        ' which ends 30/04/2019.
        combo.Items.Add("DF71000558|Débito especial de ICMS-ST: FCP ST devido nas operações internas DF (Cód. Receita 1558)|01052019|")
        ' This second DF20000520 entry starts 01/06/2019, the day after the first ends.
        combo.Items.Add("DF20000520|Estorno de débito Operação Própria: Recuperação do valor pago a título de FCP nos casos de devolução de venda INTERNA.|01062019|")
        ' This second DF70001563 entry starts 01/06/2019. The code has no range from 01/01/2019 to
        ' 31/05/2019, while DF70000563 covers that period.
        combo.Items.Add("DF70001563|Débito especial de ICMS: FCP devido ao DF referente ao DIFAL da parte do frete nas aquisições interestaduais de uso/consumo e ativo (Cód. Receita 1563)|01062019|")
        ' Starts 01/06/2019 with no end.
        combo.Items.Add("DF40001100|Outro débito Operação Própria: DIFAL referente ao frete devido nas aquisições interestaduais de material de uso/consumo e de ativo|01062019|")
        ' Starts 01/06/2019 with no end.
        combo.Items.Add("DF21000520|Estorno de débito ICMS ST: Recuperação do valor pago a título de FCP sobre ICMS-ST nos casos de devolução de venda INTERNA.|01062019|")
        ' Starts 01/06/2019 with no end.
        combo.Items.Add("DF10000438|Outro crédito Operação Própria: crédito de ICMS (não destacado no campo próprio do documento fiscal)referente a aquisição de fornecedor do SIMPLES NACIONAL|01062019|")
        ' This entry starts 01/01/2019 but is added after entries starting 01/06/2019. The DF list
        ' is not in date order.
        combo.Items.Add("DF71001569|Débito Especial ICMS-ST  - SUBCONTRATAÇÃO  de serviços de transporte – Item 3 do Caderno IV do Anexo IV do Decreto 18.955/1997 (Cód. Receita 1568)|01012019|")

    ElseIf UF = "ES" Then

        ' Splitting on "|" gives four parts, and the trailing "|" makes the last one "", so the
        ' range is open from 01/07/2011. The single quotes around '3' are plain text.
        combo.Items.Add("ES23000230|APURAÇÃO EM SEPARADO1: DÉBITO CAFÉ ARÁBICA: Estorno de Débito da Apuração própria para Débito na Apuração em separado indicador é '3'(filho C195 código A28793)|01072011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES23000231|APURAÇÃO EM SEPARADO1: DÉBITO SACARIA CAFÉ ARÁBICA: Estorno de Débito da Apuração própria para Débito na Apuração em separado indicador '3'(filho C195 código A28793)|01072011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES24000240|APURAÇÃO EM SEPARADO2: DÉBITO CAFÉ CONILON: Estorno de Débito da Apuração própria para Débito na Apuração em separado indicador '4'(filho C195 código C28874)|01072011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES24000241|APURAÇÃO EM SEPARADO2: DÉBITO SACARIA CAFÉ CONILON: Estorno de Débito da Apuração própria para Débito na Apuração em separado indicador '4'(filho C195 código C28874)|01072011|")
        ' ES25000250 has an entry ending 31/12/2012 and one starting 01/01/2013. ES55000550 and
        ' ES75000750 below are split the same way at the start of 2013.
        combo.Items.Add("ES25000250|APURAÇÃO EM SEPARADO3: DÉBITO outra apuração 'NÃO ESPECIFICADA': Estorno de Débito da Apuração própria para Débito na Apuração em separado indicador '5'|01072011|31122012")
        ' This second ES25000250 entry starts 01/01/2013, the day after the first ends.
        combo.Items.Add("ES25000250|APURAÇÃO EM SEPARADO3: DÉBITO outra apuração 'NÃO ESPECIFICADA': estorno de débito da apuração própria para débito na apuração em separado, indicador '5'. Se a operação for amparada pela Lei n.º 2.508, de 1970, use código próprio|01012013|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES53000530|APURAÇÃO EM SEPARADO1: CRÉDITO CAFÉ ARÁBICA: Estorno de Crédito da Apuração própria para Crédito na Apuração em separado indicador '3'(filho C195 código A28793)|01072011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES53000531|APURAÇÃO EM SEPARADO1: CRÉDITO SACARIA CAFÉ ARÁBICA: Estorno de Crédito da Apuração própria para Crédito na Apuração em separado indicador '3'(filho C195 código A28793)|01072011|")
        ' This range ends 31/12/2012. ES53001533, added further down from 01/01/2013, has the same
        ' coffee-freight meaning but refers to D195 instead of C195.
        combo.Items.Add("ES53001532|APURAÇÃO EM SEPARADO1: CRÉDITO FRETE CAFÉ ARÁBICA: Estorno de Crédito da Apuração própria para Crédito na Apuração em separado indicador '3'(filho C195 código A28793)OBS:Documento de transporte no mesmo mês|01072011|31122012")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES54000540|APURAÇÃO EM SEPARADO2: CRÉDITO CAFÉ CONILON: Estorno de Crédito da Apuração própria para Crédito na Apuração em separado indicador '4'(filho C195 código C28874)|01072011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES54000541|APURAÇÃO EM SEPARADO2: CRÉDITO SACARIA CAFÉ CONILON: Estorno de Crédito da Apuração própria para Crédito na Apuração em separado indicador '4'(filho C195 código C28874)|01072011|")
        ' Runs 01/07/2011 to 31/12/2012. ES54001543 starts 01/01/2013, the next day.
        combo.Items.Add("ES54001542|APURAÇÃO EM SEPARADO2: CRÉDITO FRETE CAFÉ CONILON: Estorno de Crédito da Apuração própria para Crédito na Apuração em separado indicador '4'(filho C195 código C28874)OBS:Documento de transporte no mesmo mês|01072011|31122012")
        ' Runs 01/07/2011 to 31/12/2012.
        combo.Items.Add("ES55000550|APURAÇÃO EM SEPARADO3: CRÉDITO outra apuração 'NÃO ESPECIFICADA': Estorno de Crédito da Apuração própria para Crédito na Apuração em separado indicador '5'|01072011|31122012")
        ' This second ES55000550 entry starts 01/01/2013.
        combo.Items.Add("ES55000550|APURAÇÃO EM SEPARADO3: CRÉDITO outra apuração 'NÃO ESPECIFICADA': estorno de crédito da apuração própria para crédito na apuração em separado, indicador '5'. Se a operação for amparada pela Lei n.º 2.508, de 1970, use código próprio|01012013|")
        ' Ends 31/12/2012. ES55001552 starts 01/01/2013.
        combo.Items.Add("ES55001551|APURAÇÃO EM SEPARADO3: CRÉDITO outra apuração 'NÃO ESPECIFICADA/FRETE': Estorno de Crédito da Apuração própria para Crédito na Apuração em separado indicador '5'.OBS:Documento de transporte no mesmo mês|01072011|31122012")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES73000730|APURAÇÃO EM SEPARADO1: DÉBITO ESPECIAL CAFÉ ARÁBICA: ICMS recolhido ou a recolher Extra-Apuração devido na Apuração em separado indicador '3'(filho C195 código A28793)|01072011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES74000740|APURAÇÃO EM SEPARADO2: DÉBITO ESPECIAL CAFÉ CONILON: ICMS recolhido ou a recolher Extra-Apuração devido na Apuração em separado indicador '4'(filho C195 código C28874)|01072011|")
        ' Runs 01/07/2011 to 31/12/2012.
        combo.Items.Add("ES75000750|APURAÇÃO EM SEPARADO3: DÉBITO ESPECIAL 'NÃO ESPECIFICADA': ICMS recolhido ou a recolher Extra-Apuração devido na Apuração em separado indicador '5'|01072011|31122012")
        ' This second ES75000750 entry starts 01/01/2013.
        combo.Items.Add("ES75000750|APURAÇÃO EM SEPARADO3: DÉBITO ESPECIAL 'NÃO ESPECIFICADA': imposto recolhido ou a recolher extra-apuração devido na apuração em separado, indicador '5'. Se a operação for amparada pela Lei n.º 2.508, de 1970, use código próprio|01012013|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES40000400|OUTROS DÉBITOS: 'NÃO ESPECIFICADO' por outro código (Obrigatório informar descrição complementar)|01072011|")
        ' Starts 01/10/2011, three months after the 01/07/2011 codes.
        combo.Items.Add("ES40009401|OUTROS DÉBITOS: Transferência de saldo credor à estabelecimento de mesma empresa (Art. 143 RICMS-ES/Apuração consolidada)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES40009402|OUTROS DÉBITOS: Recebimento, por transferência, de Saldo Devedor de estabelecimento de mesma empresa (Art. 143 RICMS-ES/Apuração consolidada)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES40009403|OUTROS DÉBITOS: Transferência de saldo credor acumulado por estabelecimento exportador/equiparado (Obrigatório informar norma que fundamenta transferência: Art.112 ou outra; e o nº processo autorizador)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES40009404|OUTROS DÉBITOS: Transferência de saldo credor acumulado nos demais casos, por estabelecimento industrial (Obrigatório informar norma que fundamenta transferência:Art.113 ou outra; e o nº processo autorizador)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES40009405|OUTROS DÉBITOS: Transferência de saldo credor acumulado para outro estabelecimento da mesma empresa(Obrigatório informar norma que fundamenta transferência)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES40009406|OUTROS DÉBITOS: Devolução de saldo credor acumulado recebido(Obrigatório informar descrição complementar)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES40101407|OUTROS DÉBITOS: ICMS s/ Serviço Transporte devido pelo remetente nas formas do Art. 220-A do RICMS-ES (Cod. Receita 127-9)|01102011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES10000100|OUTROS CRÉDITOS: 'NÃO ESPECIFICADO' por outro código (Obrigatório informar descrição complementar)|01072011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10009101|OUTROS CRÉDITOS: Transferência de Saldo Devedor à estabelecimento de mesma empresa (Art. 143 RICMS-ES/Apuração consolidada)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10009102|OUTROS CRÉDITOS: Recebimento, por transferência, de Saldo Credor de estabelecimento de mesma empresa (Art. 143 RICMS-ES/Apuração consolidada)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10009103|OUTROS CRÉDITOS: Recebimento, por transferência, de saldo credor acumulado de estabelecimento exportador/equiparado (Obrigatório informar norma que fundamenta transferência: Art.112 ou outra; e o nº processo autorizador)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10009104|OUTROS CRÉDITOS: Recebimento, por transferência, de saldo credor acumulado nos demais casos, de estabelecimento industrial (Obrigatório informar norma que fundamenta transferência: Art.113 ou outra; e o nº processo autorizador)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10009105|OUTROS CRÉDITOS: Recebimento, por transferência, de saldo credor acumulado de estabelecimento da mesma empresa(Obrigatório informar norma que fundamenta transferência)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10009106|OUTROS CRÉDITOS: Recebimento, por devolução de transferência, de saldo credor acumulado(Obrigatório informar descrição complementar)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000107|OUTROS CRÉDITOS: Entradas provenientes de contribuintes optantes pelo Simples Nacional, nos termos do art. 23 da LC 123/06|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000108|OUTROS CRÉDITOS: relativo à saída de obra de arte, conforme Art. 107, V do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000109|OUTROS CRÉDITOS: relativo à operação interna tributada com metais e pedras preciosas e semipreciosas, conforme Art. 107, VI do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000110|OUTROS CRÉDITOS: nas operações interestaduais, conforme Art. 107, XXIV do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000111|OUTROS CRÉDITOS: ao estabelecimento industrial, conforme Art. 107, XXIX do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000112|OUTROS CRÉDITOS: nas operações interestaduais, conforme Art. 107, XXXIV do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000113|OUTROS CRÉDITOS: nas saídas interestaduais, conforme Art. 530-L-F, II do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000114|OUTROS CRÉDITOS: nas operações interestaduais de vendas dos produtos arrolados no inciso II Art. 530-L-L do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000115|OUTROS CRÉDITOS: nas operações interestaduais, conforme Art. 530-L-N, III do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000116|OUTROS CRÉDITOS: nas operações interestaduais, conforme Art. 530-L-P, III do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000117|OUTROS CRÉDITOS: nas operações interestaduais, conforme Art. 530-L-R, II do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000118|OUTROS CRÉDITOS: nas operações interestaduais, conforme Art. 530-L-R-D, II do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000119|OUTROS CRÉDITOS: nas operações interestaduais, conforme Art. 530-L-R-E, II do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000120|OUTROS CRÉDITOS: nas operações interestaduais, conforme Art. 530-L-R-G, III do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000121|OUTROS CRÉDITOS: nas operações interestaduais, conforme Art. 530 L-R-H, III do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000122|OUTROS CRÉDITOS: nas operações interestaduais com produtos industrializados neste Estado, conforme Art. 530-Z-N do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000123|OUTROS CRÉDITOS: na aquisição leite produzido no Estado, conforme Art. 530-Z-P do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000124|OUTROS CRÉDITOS: nas operações interestaduais produtos industrializados neste Estado, conforme Art. 530-Z-R, II do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10000125|OUTROS CRÉDITOS: Crédito extemporâneo relativo à nota fiscal de entrada escriturada fora do prazo (conforme Art. 142, I do RICMS-ES)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES10001126|OUTROS CRÉDITOS: relativo ao imposto destacado no documento de arrecadação referente ao serviço de transporte de autônomo ou transportadora de outra UF, sem CTRC, nas formas do Art. 74, §1°, II do RICMS-ES|01102011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES20000200|ESTORNO DE DÉBITO: 'NÃO ESPECIFICADO' por outro código (Obrigatório informar descrição complementar)|01072011|")
        ' Runs 01/10/2011 to 30/11/2015, and no replacement follows.
        combo.Items.Add("ES20000201|ESTORNO DE DÉBITO: Estorno de 33% do Débito das operações de saídas interestaduais destinadas a comercialização ou industrialização, conforme Art. 530-L-R-B do RICMS-ES|01102011|30112015")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES50000500|ESTORNO DE CRÉDITO: 'NÃO ESPECIFICADO' por outro código (Obrigatório informar descrição complementar)|01072011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES50000501|ESTORNO DE CRÉDITO: Valor excedende destacado a maior no documento fiscal|01102011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES70000700|DÉBITO ESPECIAL: ICMS Extra-apuração 'NÃO ESPECIFICADO' por outro código (Obrigatório informar descrição complementar)|01072011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES70009701|DÉBITO ESPECIAL: Diferencial de Alíquota pela entrada do Ativo Fixo|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES70009702|DÉBITO ESPECIAL: Diferencial de Alíquota pela entrada de Uso ou Consumo|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES70009703|DÉBITO ESPECIAL: Diferencial de Alíquota pela  utilização de serviço de transporte cuja prestação não esteja vinculada a operação ou prestação subseqüentes|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES70000704|DÉBITO ESPECIAL: Na entrada da importação do exterior, exceto FUNDAP|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES70000705|DÉBITO ESPECIAL: ICMS da nota fiscal de saída escriturada extemporaneamente|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES70001706|DÉBITO ESPECIAL: ICMS devido pelo alienante ou remetente relativo à prestação de serviço de autônomo ou transportadora outra UF,  nas formas do Art. 220, I do RICMS-ES|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES70001707|DÉBITO ESPECIAL: ICMS devido pelo destinatário relativo à prestação de serviço de autônomo ou transportadora outra UF, nas formas do Art. 220, III do RICMS-ES|01102011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES11000910|OUTROS CRÉDITOS ST: 'NÃO ESPECIFICADO' por outro código (Obrigatório informar descrição complementar)|01072011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES41000410|OUTROS DÉBITOS ST: 'NÃO ESPECIFICADO' por outro código (Obrigatório informar descrição complementar)|01072011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES71000710|DÉBITO ESPECIAL ST: ICMS ST Extra-apuração 'NÃO ESPECIFICADO' por outro código (Obrigatório informar descrição complementar)|01072011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES71000711|DÉBITO ESPECIAL ST: ICMS ST na entrada da mercadoria no estabelecimento com atribuição de ST dada por Termo de Acordo SEFAZ (Obrigatório informar nº Termo de Acordo)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES71000712|DÉBITO ESPECIAL ST: ICMS ST devido na entrada da mercadoria  procedente da UF sem acordo firmado em Convênio ou Protocolo/Não Signatário da ST|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES71100713|DÉBITO ESPECIAL ST: ICMS ST devido solidariamente pelo contribuinte substituído na entrada da mercadoria nas hipóteses de erro ou de omissão do substituto|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES71000714|DÉBITO ESPECIAL ST: ICMS ST devido na entrada da importação do exterior|01102011|")
        ' Starts 01/07/2011 with no end.
        combo.Items.Add("ES99990990|INFORMATIVO: Informativo 'NÃO ESPECIFICADO' (Obrigatório informar descrição complementar)|01072011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES99990991|INFORMATIVO: Antecipação do ICMS 'NÃO ESPECIFICADO' (Obrigatório informar descrição complementar, inclusive nº DUA)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES99990992|INFORMATIVO: Antecipação do ICMS da operação de saída de AEHC ou de Álcool não combustível, conf/ estabelece Art. 244-A do RICMS-ES (Obrigatório informar nº DUA)|01102011|")
        ' Starts 01/10/2011 with no end.
        combo.Items.Add("ES99991993|INFORMATIVO: ICMS recolhido antes de iniciada a prestação de serviço de autônomo ou transportadora de outra UF, conforme Art. 220, § 4º do RICMS-ES (Obrigatório informar nº DUA)|01102011|")
        ' Starts 01/01/2013 with no end.
        combo.Items.Add("ES10000127|OUTROS CRÉDITOS: nas operações interestaduais destinadas a consumidor final, venda não presencial (art. 530-L-R-I, I)|01012013|")
        ' Starts 01/01/2013 with no end.
        combo.Items.Add("ES10000128|OUTROS CRÉDITOS: nas operações interestaduais destinadas a consumidor final, venda não presencial (art. 530-L-R-I, II)|01012013|")
        ' Starts 01/01/2013 with no end.
        combo.Items.Add("ES10000129|OUTROS CRÉDITOS: nas operações interestaduais destinadas a consumidor final, venda não presencial (art. 530-L-R-I, III)|01012013|")
        ' Starts 01/01/2013 with no end.
        combo.Items.Add("ES10000130|OUTROS CRÉDITOS: nas operações internas (art. 107, XXXV)|01012013|")
        ' "'5’" opens with a straight quote and closes with a typographic one, so a search for
        ' "'5'" with two straight quotes misses it. The range starts 01/01/2013.
        combo.Items.Add("ES25000251|APURAÇÃO EM SEPARADO3: DÉBITO OPERAÇÃO LEI 2.508: estorno de débito da apuração própria para débito na apuração em separado, indicador '5’ (filho C195, código 250870)|01012013|")
        ' Starts 01/01/2013, the day after ES53001532 ends.
        combo.Items.Add("ES53001533|APURAÇÃO EM SEPARADO1: CRÉDITO FRETE CAFÉ ARÁBICA: estorno de crédito da apuração própria para crédito na apuração em separado, indicador '3’ (filho D195, código A28793)|01012013|")
        ' Starts 01/01/2013, the day after ES54001542 ends.
        combo.Items.Add("ES54001543|APURAÇÃO EM SEPARADO2: CRÉDITO FRETE CAFÉ CONILON: estorno de crédito da apuração própria para crédito na apuração em separado, indicador '4’ (filho D195, código C28874)|01012013|")
        ' Starts 01/01/2013, the day after ES55001551 ends.
        combo.Items.Add("ES55001552|APURAÇÃO EM SEPARADO3: CRÉDITO outra apuração 'NÃO ESPECIFICADA/FRETE': estorno de crédito da apuração própria para crédito na apuração em separado, indicador '5'. Se a operação for amparada pela Lei n.º 2.508, de 1970, use código próprio|01012013|")
        ' Starts 01/01/2013 with no end.
        combo.Items.Add("ES55000553|APURAÇÃO EM SEPARADO3: CRÉDITO OPERAÇÃO LEI N.º 2.508: estorno de crédito da apuração própria para crédito na apuração em separado, indicador '5’ (filho C195 código 250870)|01012013|")
        ' Starts 01/01/2013 with no end.
        combo.Items.Add("ES55001554|APURAÇÃO EM SEPARADO3: CRÉDITO PRESTAÇÃO LEI N.º 2.508: estorno de crédito da apuração própria para crédito na apuração em separado, indicador '5’ (filho D195 código 250870)|01012013|")
        ' Starts 01/01/2013 with no end.
        combo.Items.Add("ES70000708|DÉBITO ESPECIAL: imposto complementar devido pelo adquirente da mercadoria, quando não destiná-la à comercialização ou industrialização (art. 534-Z-Z-A, § 4.º)|01012013|")
        ' Starts 01/01/2013 with no end.
        combo.Items.Add("ES75000751|APURAÇÃO EM SEPARADO3: DÉBITO ESPECIAL LEI N.º 2.508: imposto recolhido ou a recolher extra-apuração devido na apuração em separado, indicador '5' (filho C195 código 250870)|01012013|")
        ' Starts 01/01/2013 with no end.
        combo.Items.Add("ES99999994|INFORMATIVO: diferimento do pagamento do imposto na aquisição de máquinas e equipamentos. Informar na descrição complementar norma que fundamenta|01012013|")
        ' This is the last ES entry; it starts 01/01/2013 with no end.
        combo.Items.Add("ES99999995|INFORMATIVO: diferimento do pagamento do diferencial de alíquota na aquisição de ativo fixo. Informar na descrição complementar norma que fundamenta|01012013|")

    ElseIf UF = "BA" Then

        ' Bahia codes are "BA" plus 6 digits, which makes them 8 characters, so the code ends at
        ' the first "|". A fixed 10-character cut, which fits the MG-style codes, gives
        ' "BA000001|O" here. Many codes in this branch are listed more than once. The entries from
        ' here carry a category prefix such as "OUTROS DÉBITOS - ". An older set further down
        ' repeats many of the same codes with ranges ending on or before 30/06/2014.
        combo.Items.Add("BA000001|OUTROS DÉBITOS - REMETENTE - TRANSFERÊNCIA DO SALDO CREDOR - ENTRE ESTABELECIMENTOS DA MESMA EMPRESA LOCALIZADOS NA MESMA UF - ART. 306, § ÚNICO DO RICMS|01072014|")
        ' Starts 01/07/2014. The older BA000002 entry further down ends 30/06/2014, so the code is
        ' covered from 01/07/2013 without a gap.
        combo.Items.Add("BA000002|OUTROS DÉBITOS - DESTINATÁRIO - TRANSFERÊNCIA DO SALDO DEVEDOR - ENTRE ESTABELECIMENTOS DA MESMA EMPRESA LOCALIZADOS NA MESMA UF - ART. 306, § ÚNICO DO RICMS|01072014|")
        ' BA000003 has three entries. One covers 01/07/2013 to 30/09/2013 and another only the
        ' single day 01/01/2022, both further down. This one runs from 02/01/2022 with no end.
        combo.Items.Add("BA000003|OUTROS DÉBITOS - VALOR APROPRIADO REFERENTE AO ICMS DIFERIDO - BIODIESEL - ART. 399-C, § 1º DO RICMS|02012022|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA000201|OUTROS DÉBITOS - TRANSFERÊNCIA DO CRÉDITO ACUMULADO DE ICMS GERADOS EM FUNÇÃO DAS EXPORTAÇÕES DIRETAS, PARA O CONTROLE DE CRÉDITOS FISCAIS EXTRA-APURAÇÃO (OBRIGATÓRIA A APRESENTAÇÃO DO REGISTRO 1200)|01012015|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA000202|OUTROS DÉBITOS - TRANSFERÊNCIA DO CRÉDITO ACUMULADO DE ICMS GERADOS EM FUNÇÃO DAS EXPORTAÇÕES INDIRETAS, PARA O CONTROLE DE CRÉDITOS FISCAIS EXTRA-APURAÇÃO (OBRIGATÓRIA A APRESENTAÇÃO DO REGISTRO 1200)|01012015|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA000401|OUTROS DÉBITOS - TRANSFERÊNCIA DO CRÉDITO ACUMULADO DE ICMS GERADOS EM FUNÇÃO DE DIFERIMENTO, PARA O CONTROLE DE CRÉDITOS FISCAIS EXTRA-APURAÇÃO (OBRIGATÓRIA A APRESENTAÇÃO DO REGISTRO 1200)|01012015|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA000402|OUTROS DÉBITOS - TRANSFERÊNCIA DO CRÉDITO ACUMULADO DE ICMS GERADOS EM FUNÇÃO DE ISENÇÕES, PARA O CONTROLE DE CRÉDITOS FISCAIS EXTRA-APURAÇÃO (OBRIGATÓRIA A APRESENTAÇÃO DO REGISTRO 1200)|01012015|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA000403|OUTROS DÉBITOS - TRANSFERÊNCIA DO CRÉDITO ACUMULADO DE ICMS GERADOS EM FUNÇÃO DE REDUÇÃO DE BASE DE CÁLCULO, PARA O CONTROLE DE CRÉDITOS FISCAIS EXTRA-APURAÇÃO (OBRIGATÓRIA A APRESENTAÇÃO DO REGISTRO 1200)|01012015|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA000601|OUTROS DÉBITOS - TRANSFERÊNCIA DO CRÉDITO ACUMULADO DE ICMS GERADOS EM SUBSTITUIÇÃO AO PROCOMEX, PARA O CONTROLE DE CRÉDITOS FISCAIS EXTRA-APURAÇÃO (OBRIGATÓRIA A APRESENTAÇÃO DO REGISTRO 1200)|01012015|")
        ' Starts 01/01/2021, like BA010700, BA020700 and BA040700.
        combo.Items.Add("BA000700|OUTROS DÉBITOS - VALOR APROPRIADO REFERENTE A AUTO DE INFRAÇÃO|01012021|")
        ' Starts 01/01/2021 with no end.
        combo.Items.Add("BA000710|OUTROS DÉBITOS - VALOR APROPRIADO REFERENTE A DÉBITO DECLARADO|01012021|")
        ' Starts 01/01/2021 with no end.
        combo.Items.Add("BA000720|OUTROS DÉBITOS - VALOR APROPRIADO REFERENTE A DENÚNCIA ESPONTÂNEA|01012021|")
        ' Starts 01/01/2021 with no end.
        combo.Items.Add("BA000730|OUTROS DÉBITOS - VALOR APROPRIADO REFERENTE A NOTIFICAÇÃO FISCAL|01012021|")
        ' Starts 01/01/2021 with no end.
        combo.Items.Add("BA000740|OUTROS DÉBITOS - VALOR APROPRIADO REFERENTE A ICMS NA IMPORTAÇÃO|01012021|")
        ' Starts 01/01/2021 with no end.
        combo.Items.Add("BA000790|OUTROS DÉBITOS - VALOR APROPRIADO REFERENTE A ICMS TRANSFERIDO PARA TERCEIROS|01012021|")

        ' Starts 01/01/2016, the same day as BA029998.
        combo.Items.Add("BA009998|OUTROS DÉBITOS - VALOR DO SALDO DEVEDOR APURADO NO REGISTRO E310|01012016|")

        ' BA009999 starts 01/07/2013 here. Its older entry further down ends 30/06/2013, the day
        ' before.
        combo.Items.Add("BA009999|OUTROS DÉBITOS - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS|01072013|")

        ' Starts 01/07/2014. The older entry further down ends 30/06/2014.
        combo.Items.Add("BA010001|ESTORNO DE CRÉDITOS - OPERAÇÃO OU PRESTAÇÃO SUBSEQUENTE ISENTA OU NÃO TRIBUTADA - IMPREVISÍVEL NA ENTRADA - ART. 312, I, II DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA010002|ESTORNO DE CRÉDITOS - OPERAÇÃO OU PRESTAÇÃO SUBSEQUENTE COM REDUÇÃO DA BASE DE CÁLCULO - ART. 312 §1º DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA010003|ESTORNO DE CRÉDITOS - PRODUTOS SINISTRADOS, DETERIORADOS, PERECIDOS, FURTADOS, ROUBADOS, EXTRAVIADOS OU COM QUEBRA ANORMAL - ART. 312, IV DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA010004|ESTORNO DE CRÉDITOS - PRODUTOS QUE MUDAM A DESTINAÇÃO APÓS A ENTRADA,  SENDO DESTINADOS AO USO OU CONSUMO ART. 33, I DA LEI COMPLEMENTAR 87/96|01072014|")
        ' BA010005 has three entries: 01/07/2013 to 30/06/2014 and 01/07/2014 to 30/06/2022
        ' further down, then this one from 01/07/2022. Its description adds articles 3º-F and 3º-G
        ' to the list of benefits.
        combo.Items.Add("BA010005|ESTORNO DE CRÉDITOS - ESTORNO DE CRÉDITOS FISCAIS RELATIVOS A MERCADORIAS E BENS ADQUIRIDOS E A SERVIÇOS TOMADOS, VINCULADOS A OPERAÇÕES SUBSEQUENTES AMPARADAS PELOS BENEFÍCIOS PREVISTOS NOS ARTS. 1º, 2º, 3º-B, 3º-D, 3º-E, 3º-F E 3º-G DO DECRETO 7799/00 - ART. 6º DO DEC. 7799/00 c/c ART. 312 §5º DO RICMS|01072022|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA010006|ESTORNO DE CRÉDITOS - ADQUIRIDOS DE INDUSTRIAL COM INCENTIVO FISCAL - O QUE EXCEDER AO IMPOSTO REFERENTE À SAÍDA - ART. 312, V DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA010007|ESTORNO DE CRÉDITOS - TRATAMENTO E CONTROLE DE EFLUENTES IND. E DOMÉSTICOS - ART. 266, XI, §4º RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA010008|ESTORNO DE CRÉDITOS - PRODUTOS UTILIZADOS EM FIM ALHEIO À ATIVIDADE DO ESTABELECIMENTO - ART. 312, III c/c ART. 310, IX DO RICMS|01072014|")
        ' Starts 01/07/2014 with no end.
        combo.Items.Add("BA010110|ESTORNO DE CRÉDITOS - ICMS, DECRETO 6.734/97|01072014|")
        ' Starts 01/11/2014 with no end.
        combo.Items.Add("BA010140|ESTORNO DE CRÉDITOS - CRÉDITO DE ICMS UTILIZADO POR EMPRESA BENEFICIADA COM O INCENTIVO FISCAL DEC. 4.316/95|01112014|")
        ' Starts 01/01/2021 with no end.
        combo.Items.Add("BA010700|ESTORNO DE CRÉDITOS - ESTORNO CRÉDITO DE ICMS ADQUIRIDO DE TERCEIROS|01012021|")

        ' Starts 01/07/2013. The older entry ends 30/06/2013.
        combo.Items.Add("BA019999|ESTORNO DE CRÉDITOS - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS|01072013|")

        ' Starts 01/07/2014. The older entry ends 30/06/2014.
        combo.Items.Add("BA020001|OUTROS CRÉDITOS - LANÇAMENTO DO CRÉDITO FISCAL EM ATRASO - FORA DO PERÍODO DA ENTRADA - PRAZO DE CINCO ANOS - ART. 315, II DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020002|OUTROS CRÉDITOS - CRÉDITO REFERENTE AO PAGAMENTO DA ANTECIPAÇÃO PARCIAL - CONTRIBUINTES QUE APURAM O IMPOSTO PELO REGIME NORMAL - ART. 309, II DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020003|OUTROS CRÉDITOS - AQUISIÇÃO DE ATIVO IMOBILIZADO - CIAP - CONTROLE DO CRÉDITO MENSAL - ART. 309, VII, §2º DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020004|OUTROS CRÉDITOS - OPÇÃO PELO CRÉDITO PRESUMIDO DE 20% - TRANSPORTE RODOVIÁRIO, AQUAVIÁRIO, DUTOVIÁRIO OU FERROVIÁRIO - ART. 270, III, B DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020005|OUTROS CRÉDITOS - REMETENTE - TRANSFERÊNCIA DO SALDO DEVEDOR - ENTRE ESTABELECIMENTOS DA MESMA EMPRESA LOCALIZADOS NA MESMA UF - ART. 306, § ÚNICO DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020006|OUTROS CRÉDITOS - DESTINATÁRIO - TRANSFERÊNCIA DO SALDO CREDOR - ENTRE ESTABELECIMENTOS DA MESMA EMPRESA LOCALIZADOS NA MESMA UF - ART. 306, § ÚNICO DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020007|OUTROS CRÉDITOS - ESTOQUE DE MERCADORIAS - EXCLUSÃO DO SIMPLES NACIONAL PASSANDO A APURAR O IMPOSTO PELO REGIME NORMAL - RECUPERAÇÃO DE CRÉDITOS - PRODUTOS TRIBUTADOS NORMALMENTE - ART. 226, III, C, §2º DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020008|OUTROS CRÉDITOS - CRÉDITO NA AQUISIÇÃO DE EMPRESAS QUE APURAM PELO SIMPLES NACIONAL - NF EMITIDA NOS TERMOS DA RESOLUÇÃO Nº94 DO CGSN - ART. 57 DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020009|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - CONTRIBUINTES NORMAIS - AQUISIÇÕES INTERNAS JUNTO ÀS ME´s E EPP´s INDUSTRIAIS DO SIMPLES NACIONAL - ART. 269, X DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020010|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - SAÍDAS INTERESTADUAIS - CELEBRAÇÃO DE TERMO DE ACORDO CONFORME ART. 7º DO DECRETO 7799/00 - ART. 2º DO DEC. 7799/00|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020011|OUTROS CRÉDITOS - DEVOLUÇÃO - MERCADORIA SUBSTITUÍDA - RECUPERAÇÃO DO ICMS NORMAL E RETIDO - ART. 299, §1º DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020012|OUTROS CRÉDITOS - VENDA INTERESTADUAL - CONV. OU PROT. - MERCADORIA SUBSTITUÍDA ANTERIORMENTE - RECUPERAÇÃO DO ICMS NORMAL E RETIDO - ART. 301, §1º DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020013|OUTROS CRÉDITOS - VENDA INTERESTADUAL - CONV. OU PROT. - MERCADORIA SUBSTITUÍDA ANTERIORMENTE- DESTAQUE DO ICMS NORMAL NO DOC. FISCAL - RECUPERAÇÃO CRÉDITO DA NF ENTRADA - ART. 301, I DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020014|OUTROS CRÉDITOS - ERRO NA ESCRITURAÇÃO DO LIVRO OU NO PREPARO DO DOCUMENTO DE ARRECADAÇÃO - ART. 309, IX, 308, 307 RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020015|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - USINAS DE AÇÚCAR - ART. 270, VII DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020016|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - AQUISIÇÕES DE PRODUTOS DIFERIDOS JUNTO A PRODUTOR RURAL OU EXTRATOR NÃO EQUIPARADO A COMERCIANTE OU INDUSTRIAL - ART. 269, VI DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020017|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - FABRICANTES DE PRODUTOS DERIVADOS DE LEITE - ART. 270, VIII DO RICMS|01072014|")
        ' Starts 01/02/2021. The older BA020018 ends 30/06/2014, so the code has no range from
        ' 01/07/2014 to 31/01/2021.
        combo.Items.Add("BA020018|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - FABRICANTES ORGANIZADOS EM COOPERATIVAS OU ASSOCIAÇÕES - ART. 270, X DO RICMS|01022021|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020020|OUTROS CRÉDITOS - RECUPERAÇÃO DE CRÉDITO - MERCADORIA DESTINADA A PRESTAÇÃO DE SERVIÇO POR EMPRESA COM ATIVIDADE MISTA QUANDO A SAÍDA FOR TRIBUTADA PELO ICMS - ART. 310, IV DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020021|OUTROS CRÉDITOS - MERCADORIA SUBSTITUÍDA - VENDA INTERESTADUAL - SEM CONVENIO OU PROTOCOLO - ATENDENDO AS FORMALIDADES - ART. 302, I DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020022|OUTROS CRÉDITOS - RETORNO DA VENDA FORA DO ESTABELECIMENTO - ÚLTIMO DIA DO MÊS - VENDA EFETUADA EM OUTRO ESTADO - ART. 346, II DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020023|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - TRANSF. INTERESTADUAL DE MATERIAL DE USO OU CONSUMO - DIFERENÇA APURADA - ART. 269, I DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020024|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - EMPRESAS PRODUTORAS DE DISCOS FONOGRÁFICOS E OUTROS SUPORTES COM SONS GRAVADOS - ART. 270, I DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020025|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - INDÚSTRIAS CERAMISTAS - TELHAS, TIJOLOS, BLOCOS, LAJOTAS E MANILHAS - ART. 270, II DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020026|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - OBRAS DE ARTE - ART. 269, II DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020027|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - FABRICANTES DE LEITE DE COCO, COCO RALADO, ÓLEO DE DENDÊ E DE CARVÃO ATIVADO A PARTIR DA CASCA DO COCO DE DENDÊ - ART. 270, VI DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020028|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - FABRICANTES DE ÓLEO REFINADO DE SOJA OU DE ALGODÃO - ART. 269, IV DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020029|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - FABRICANTES DE BISCOITOS OU BOLACHAS QUE ADQUIRIREM A QUALQUER TÍTULO FARINHA DE TRIGO OU MISTURA DE FARINHA DE TRIGO - ART. 269, VII, 377 DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020030|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - CONTRIBUINTE CRIADOR E PRODUTOR DE LAGOSTA E CAMARÃO INSCRITO NA CADASTRO ESTADUAL - TERMO DE ACORDO - ART. 270, IX DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020031|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - FABRICANTES DE TELHAS DE CONCRETO - NCM 6810.19.00 - ART. 269, XI DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020032|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - SAÍDAS INTERESTADUAIS - COMERCIALIZAÇÕES VIA INTERNET OU TELEMARKETING - DESTINADAS A NÃO CONTRIBUINTES - TERMO DE ACORDO - ART. 3º-G DO DEC. 7799/00|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020033|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - INDUSTRIAIS NAS SAÍDAS DE POLPAS DE FRUTAS, SUCOS, NÉCTARES E CONCENTRADOS DE FRUTAS - ART. 269, XIII DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020034|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - CONTRIBUINTES QUE EFETUAREM OPERAÇÕES INTERESTADUAIS DOS EQUIPAMENTOS, PARTES E PEÇAS IMPORTADOS NOS TERMOS DO ART. 85-B - ART. 269, III DO RICMS|01072014|")
        ' "31/05/2015" inside the description sits in the second "|" part and is not the end
        ' field. The range is open from 01/07/2014.
        combo.Items.Add("BA020035|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - PRODUTOS ÓTICOS - OPERAÇÕES INTERNAS - NCM - TERMO DE ACORDO - ATÉ 31/05/2015 - ART. 269, XII DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020036|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - INDUSTRIAIS DO RAMO DE VESTUÁRIO, CALÇADOS E ARTEFADOS DE TECIDOS - ATENDENDO ÀS CONDIÇÕES - ART. 270, V, §2º DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020037|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - CONTRIBUINTES QUE EXERCEM ATIVIDADES DE MINERAÇÃO - SAÍDAS COM MINÉRIO DE COBRE - ART. 270, XI DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020038|OUTROS CRÉDITOS - RESSARCIMENTO DA SUBST. TRIBUTÁRIA - OPERAÇÃO SUBSEQUENTE ISENTA OU COM NÃO INCIDÊNCIA - ART. 300, I DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA020039|OUTROS CRÉDITOS - RESSARCIMENTO DA SUBST. TRIBUTÁRIA - DIFERENÇA A MAIS - AQUISIÇÃO DE MATERIAL DE USO, CONSUMO OU ATIVO IMOBILIZADO - ART. 300, II DO RICMS|01072014|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("BA020040|OUTROS CRÉDITOS - VALOR APROPRIADO REFERENTE AO ICMS DIFERIDO - BIODIESEL - ART. 399-C, § 5º DO RICMS|01052022|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("BA020041|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - ENTRADAS A 7% - ART. 1º DECRETO 19.190/19|01072022|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("BA020042|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - SAIDAS INTERESTADUAIS - ART. 1º-A DECRETO 11.872/09|01072022|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("BA020043|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO - FABRICANTES DE ARTIGOS DE BORRACHA PARA USO MÉDICO-CIRÚRGICO, PESSOAL E DOMÉSTICO - ART. 270, IV DO RICMS|01072022|")

        ' Starts 01/07/2014 with no end.
        combo.Items.Add("BA020110|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO DO ICMS - LEI 7.025/97 E DECRETO 6.734/97|01072014|")
        ' Starts 01/07/2014 with no end.
        combo.Items.Add("BA020140|OUTROS CRÉDITOS - CREDITO PRESUMIDO DO ICMS, DECRETO 4.316/95|01072014|")
        ' Starts 01/07/2014 with no end.
        combo.Items.Add("BA020150|OUTROS CRÉDITOS - CRÉDITO DE ICMS EM SUBSTITUIÇÃO AO PROCOMEX - LEI 9.430/05 E DECRETOS 9.426/05 E 10.972/08|01072014|")
        ' FindString("BA020160") returns this entry, because it is added before the BA020160 entry
        ' further down, which has a different description.
        combo.Items.Add("BA020160|OUTROS CRÉDITOS - CRÉDITO PRESUMIDO DO ICMS - PROIND - DECRETO 18.802/2018|01012019|")

        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA020200|OUTROS CRÉDITOS - TRANSFERÊNCIA DO CRÉDITO ACUMULADO DE ICMS ORIGINADO DAS EXPORTAÇÕES, DO CONTROLE DE CRÉDITOS EXTRA-APURAÇÃO (REGISTRO 1200)|01012015|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA020400|OUTROS CRÉDITOS - TRANSFERÊNCIA DO CRÉDITO ACUMULADO DE ICMS ORIGINADO DE OUTRAS HIPÓTESES, DO CONTROLE DE CRÉDITOS EXTRA-APURAÇÃO (REGISTRO 1200)|01012015|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA020600|OUTROS CRÉDITOS - TRANSFERÊNCIA DO CRÉDITO ACUMULADO DE ICMS ORIGINADO EM SUBSTITUIÇÃO AO PROCOMEX, DO CONTROLE DE CRÉDITOS EXTRA-APURAÇÃO (REGISTRO 1200)|01012015|")
        ' Starts 01/01/2021 with no end.
        combo.Items.Add("BA020700|OUTROS CRÉDITOS - CRÉDITO ADQUIRIDOS DE TERCEIROS|01012021|")
        ' Starts 01/01/2016 with no end.
        combo.Items.Add("BA029998|OUTROS CRÉDITOS - VALOR DO SALDO CREDOR APURADO NO REGISTRO E310|01012016|")
        ' Starts 01/07/2013. The older BA029999 ends 30/06/2013.
        combo.Items.Add("BA029999|OUTROS CRÉDITOS - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS|01072013|")

        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030001|ESTORNO DE DÉBITOS - CANCELAMENTO DE BILHETE DE PASSAGEM RODOVIÁRIO - ANTES DO INÍCIO DA PRESTAÇÃO - ART. 182 DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030002|ESTORNO DE DÉBITOS - MERCADORIA SUBSTITUÍDA - VENDA PARA EMPRESAS COM DIREITO AO CRÉDITO FISCAL - MP, MS, EMBALAGENS, INSUMOS - ART. 292, §1º, I, II, III, IV DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030003|ESTORNO DE DÉBITOS - MERCADORIA SUBSTITUÍDA - VENDA PARA EMPRESAS DE TRANSPORTE COM DIREITO AO CRÉDITO - COMBUSTÍVEIS, LUBRIF., OUTRAS - ART. 292, §1º, V DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030004|ESTORNO DE DÉBITOS - MERCADORIA SUBSTITUÍDA - VENDA PARA ATIVO IMOBILIZADO COM DIREITO AO CRÉDITO FISCAL - ART. 292, §1º, VI DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030005|ESTORNO DE DÉBITOS - DEVOLUÇÃO - MERCADORIA SUBSTITUÍDA - DESTAQUE DO ICMS NORMAL NO DOC. FISCAL - ART. 299, I DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030006|ESTORNO DE DÉBITOS - DIFERENÇA DE ALÍQUOTA - MATERIAL DE USO, CONSUMO OU ATIVO - DEVOLUÇÃO - IMPOSTO JÁ RECOLHIDO - ART. 453 DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030007|ESTORNO DE DÉBITOS - REGULARIZAÇÕES - ERROS NO DOCUMENTO FISCAL OU NO CÁLCULO DO IMPOSTO - MÊS FUTURO - DAE SEPARADO - ART. 83, §1º DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030008|ESTORNO DE DÉBITOS - REMESSA DE MERCADORIA PARA VENDA FORA DO ESTABELECIMENTO - ÚLTIMO DIA DO MÊS - VALOR DESTACADO NA NF DE REMESSA - ART. 346, I DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030009|ESTORNO DE DÉBITOS - FORNECIMENTO DE ENERGIA ELÉTRICA - COM ELABORAÇÃO DO RELATÓRIO INTERNO - REGIME ESPECIAL - AJ. SINIEF. 28/89 - ART. 397, VI, §§§ 1º,2º, 3º RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030010|ESTORNO DE DÉBITOS - DEVOLUÇÃO - ENTRADA SEM AQUISIÇÃO DE CRÉDITO FISCAL - ART. 452 DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA030011|ESTORNO DE DÉBITOS - MERCADORIA SUBSTITUÍDA - VENDA INTERESTADUAL -SEM CONVENIO OU PROTOCOLO - ART. 302, II DO RICMS|01072014|")
        ' Starts 01/10/2019. The single-day BA050005 entry further down carries the same text on
        ' the same day.
        combo.Items.Add("BA030012|ESTORNO DE DÉBITOS - LANÇAMENTO RELATIVO AO FECEP - ART. 16A DA LEI 7014/96|01102019|")
        ' Starts 01/11/2019. The single-day BA050006 entry further down carries the same text on
        ' the same day.
        combo.Items.Add("BA030013|ESTORNO DE DÉBITOS - IMPOSTO PAGO ANTES DA SAÍDA DAS MERCADORIAS - ART. 332, V, do RICMS|01112019|")
        ' Starts 01/07/2013. The older entry ends 30/06/2013.
        combo.Items.Add("BA039999|ESTORNO DE DÉBITOS - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS|01072013|")

        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA040001|DEDUÇÕES - SALDO CREDOR DO PERÍODO ANTERIOR - ART. 305 §1º DO RICMS|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA040004|DEDUÇÕES - ABATIMENTO REFERENTE AO TÍTULO DE INCENTIVO DO FAZCULTURA CONFORME DECRETO 12901/2011 - ART. 23, 26 DO DEC. 12901/11|01072014|")
        ' Starts 01/07/2014 and follows on from its older entry.
        combo.Items.Add("BA040005|DEDUÇÕES - ABATIMENTO REFERENTE AO TÍTULO DE INCENTIVO DO FAZATLETA CONFORME DECRETO 9609/2005 - ART. 14, 17 DO DEC. 9609/05|01072014|")

        ' Starts 01/07/2014 with no end.
        combo.Items.Add("BA040120|DEDUÇÕES - PROGRAMA DESENVOLVE - ICMS COM PRAZO DE RECOLHIMENTO DILATADO - LEI 7.980/01 E DECRETO 8.205/02|01072014|")
        ' Starts 01/07/2014 with no end.
        combo.Items.Add("BA040130|DEDUÇÕES - PROGRAMA PRONAVEL - ICMS COM PRAZO DE RECOLHIMENTO DILATADO - Lei 9.829/05 E DECRETO 11.015/08|01072014|")
        ' Starts 01/01/2021 with no end.
        combo.Items.Add("BA040700|DEDUÇÕES - CRÉDITO ADQUIRIDOS DE TERCEIROS|01012021|")

        ' BA049999 appears three times: 01/01/2009 to 30/06/2013 and 01/07/2013 to 30/06/2014
        ' further down, and this entry from 01/07/2014. The older two are added in reverse date
        ' order.
        combo.Items.Add("BA049999|DEDUÇÕES - DEDUÇÕES DO IMPOSTO APURADO - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS|01072014|")

        ' Starts 01/10/2013. BA000003 further down carries this text from 01/07/2013 to
        ' 30/09/2013.
        combo.Items.Add("BA050001|DÉBITO ESPECIAL - RECOLHIMENTO ANTECIPADO DO ICMS REFERENTE A DIFERENCIAL DE ALÍQUOTA - AQUISIÇÃO PARA O ATIVO IMOBILIZADO|01102013|")
        ' Starts 01/10/2013 and continues the older BA000004 text.
        combo.Items.Add("BA050002|DÉBITO ESPECIAL - RECOLHIMENTO ANTECIPADO DO ICMS REFERENTE A DIFERENCIAL DE ALÍQUOTA - AQUISIÇÃO DE MATERIAL DE USO E CONSUMO|01102013|")
        ' Starts 01/10/2013 and continues the older BA000005 text.
        combo.Items.Add("BA050003|DÉBITO ESPECIAL - RECOLHIMENTO ANTECIPADO DO ICMS REFERENTE A DIFERENCIAL DE ALÍQUOTA - AQUISIÇÃO DE SERVIÇO DE TRANSPORTE|01102013|")
        ' Starts 01/07/2018 with no end.
        combo.Items.Add("BA050004|DÉBITO ESPECIAL - ANTECIPAÇÃO PARCIAL - RECOLHIMENTO DO ICMS ANTES DA ENTRADA DA MERCADORIA|01072018|")
        ' BA050005 also appears further down with the single-day range 01/10/2019 and an "ESTORNO
        ' DE DÉBITOS" description. This entry starts the next day, 02/10/2019. BA050006 below
        ' follows the same pattern: a single day on 01/11/2019 further down, and this branch's
        ' entry from 02/11/2019.
        combo.Items.Add("BA050005|DÉBITO ESPECIAL - LANÇAMENTO RELATIVO AO FECEP - ART. 16A DA LEI 7014/96|02102019|")
        ' FindString("BA050006") returns this entry, from 02/11/2019, because it is added before
        ' the single-day entry.
        combo.Items.Add("BA050006|DÉBITO ESPECIAL - IMPOSTO PAGO ANTES DA SAÍDA DAS MERCADORIAS - ART. 332, V, do RICMS|02112019|")
        ' Starts 01/11/2019 with no end.
        combo.Items.Add("BA050007|DÉBITO ESPECIAL – RECOLHIMENTO DE ICMS S/AQUISIÇÃO DE ENERGIA NO MERCADO LIVRE – ART. 400 DO RICMS|01112019|")
        ' Starts 01/11/2019 with no end.
        combo.Items.Add("BA050008|DÉBITO ESPECIAL – RECOLHIMENTO DO FECEP S/AQUISIÇÃO DE ENERGIA NO MERCADO LIVRE – ART. 400 DO RICMS|01112019|")
        ' Starts 01/01/2020 with no end.
        combo.Items.Add("BA050009|DÉBITO ESPECIAL - ANTECIPAÇÃO PARCIAL - RECOLHIMENTO DO ICMS ATÉ O DIA 25 DO MÊS SUBSEQUENTE - ART. 332, § 2º DO RICMS|01012020|")
        ' Starts 01/01/2020 with no end.
        combo.Items.Add("BA050010|DÉBITO ESPECIAL - ANTECIPAÇÃO PARCIAL - RECOLHIMENTO DO ICMS ANTES DA ENTRADA NO TERRITÓRIO DESTE ESTADO - ART. 332, ALÍNEA III DO RICMS|01012020|")
        ' Starts 01/09/2016 with no end.
        combo.Items.Add("BA050111|DÉBITO ESPECIAL - VALOR RECOLHIDO, DE ACORDO COM A LEI 13.564/16 E DECRETO DE Nº 16.970/16  – Art. 3º|01092016|")
        ' Starts 01/11/2014 with no end.
        combo.Items.Add("BA050120|DÉBITO ESPECIAL - RECOLHIMENTO ANTECIPADO DO ICMS - PROGRAMA DESENVOLVE COM PRAZO DE RECOLHIMENTO DILATADO|01112014|")
        ' Starts 01/09/2016 with no end.
        combo.Items.Add("BA050121|DÉBITO ESPECIAL - VALOR RECOLHIDO, DE ACORDO COM A LEI 13.564/16 E DECRETO DE Nº 16.970/16 – Art. 2º|01092016|")
        ' Starts 01/11/2014 with no end.
        combo.Items.Add("BA050130|DÉBITO ESPECIAL - RECOLHIMENTO ANTECIPADO DO ICMS - PROGRAMA PRONAVAL COM PRAZO DE RECOLHIMENTO DILATADO|01112014|")
        ' Starts 01/01/2022 with no end.
        combo.Items.Add("BA050140|DÉBITO ESPECIAL - RECOLHIMENTO RELATIVO AO SALDO RESIDUAL A QUE SE REFERE O DECRETO 18.202/18|01012022|")
        ' Starts 01/01/2022 with no end.
        combo.Items.Add("BA050141|DÉBITO ESPECIAL - RECOLHIMENTO DO FECEP RELATIVO AO SALDO RESIDUAL A QUE SE REFERE O DECRETO 18.202/18|01012022|")

        ' Starts 01/07/2013. The older entry ends 30/06/2013.
        combo.Items.Add("BA059999|DÉBITO ESPECIAL - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS|01072013|")

        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA090200|CONTROLE DE ICMS EXTRA-APURAÇÃO - VALOR APROPRIADO NO MÊS REFERENTE A CRÉDITOS ACUMULADOS DAS EXPORTAÇÕES|01012015|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA090400|CONTROLE DE ICMS EXTRA-APURAÇÃO - VALOR APROPRIADO NO MÊS REFERENTE A CRÉDITOS ACUMULADOS DE DIFERIMENTO, ISENÇÃO E REDUÇÃO DE BASE DE CÁLCULO|01012015|")
        ' Starts 01/01/2015 with no end.
        combo.Items.Add("BA090600|CONTROLE DE ICMS EXTRA-APURAÇÃO - VALOR APROPRIADO NO MÊS REFERENTE A CRÉDITOS ACUMULADOS DE CRÉDITO DE ICMS EM SUBSTITUIÇÃO AO PROCOMEX|01012015|")
        ' Starts 01/07/2013. The older entry ends 30/06/2013.
        combo.Items.Add("BA099999|CONTROLE DE ICMS EXTRA-APURAÇÃO - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS|01072013|")

        ' Starts 01/07/2014. The older entry ends 30/06/2014.
        combo.Items.Add("BA100001|OUTROS DÉBITOS - ATACADISTAS, REVENDEDORES E VAREJISTAS - AJUSTE DE ESTOQUE - INCLUSÃO NA SUBST. TRIBUTÁRIA - ART. 289, §1º, IV DO RICMS|01072014|")
        ' Starts 01/07/2013. The older entry ends 30/06/2013.
        combo.Items.Add("BA109999|OUTROS DÉBITOS - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS ST|01072013|")

        ' Starts 01/07/2014. The older entry ends 30/06/2014.
        combo.Items.Add("BA110001|ESTORNO DE CRÉDITOS - OPERAÇÃO INTERESTADUAL - MISTURA DE ÓLEO DIESEL COM BIODIESEL - VOLUME DO BIODIESEL REMETIDO - CONV. 110/07 CLÁUSULA 21ª - §10º|01072014|")
        ' Starts 01/07/2014. The older entry ends 30/06/2014.
        combo.Items.Add("BA110002|ESTORNO DE CRÉDITOS - OPERAÇÃO INTERESTADUAL - MISTURA DE AEAC COM GASOLINA - VOLUME DO AEAC REMETIDO - CONV. 110/07 CLÁUSULA 21ª - §10º|01072014|")
        ' Starts 01/07/2013. The older entry ends 30/06/2013.
        combo.Items.Add("BA119999|ESTORNO DE CRÉDITOS - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS ST|01072013|")

        ' BA120003 starts 02/01/2022 here. A second entry further down covers only 01/01/2022, the
        ' day before.
        combo.Items.Add("BA120003|OUTROS CRÉDITOS - VALOR APROPRIADO REFERENTE AO ICMS DIFERIDO - BIODIESEL - ART. 399-C, § 3º DO RICMS|02012022|")
        ' Starts 01/07/2013. The older entry ends 30/06/2013.
        combo.Items.Add("BA129999|OUTROS CRÉDITOS - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS ST|01072013|")

        ' Starts 01/07/2014. The older entry ends 30/06/2014.
        combo.Items.Add("BA130001|ESTORNO DE DÉBITOS - RETORNO DA VENDA FORA DO ESTABELECIMENTO - ÚLTIMO DIA DO MÊS - MERCADORIA SUJEITA À SUBSTITUIÇÃO TRIBUTÁRIA POR ANTECIPAÇÃO - ART. 347, I, E DO RICMS|01072014|")
        ' Starts 01/07/2013. The older entry ends 30/06/2013.
        combo.Items.Add("BA139999|ESTORNO DE DÉBITOS - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS ST|01072013|")

        ' Starts 01/07/2014. The older entry ends 30/06/2014.
        combo.Items.Add("BA140001|DEDUÇÕES - ABATIMENTO DO ICMS RETIDO EM VIRTUDE DE SER O SUBSTITUTO TRIBUTÁRIO E MEDIANTE A NF DE RESSARCIMENTO DO FAZATLETA - ART. 2º, XIII, 14, 17, DO DEC. 9609/2005; ART. 2º DA PORT. 288/02|01072014|")
        ' BA149999 has two more entries further down, 01/07/2013 to 30/06/2014 and then 01/01/2009
        ' to 30/06/2013, also added in reverse date order.
        combo.Items.Add("BA149999|DEDUÇÕES - DEDUÇÕES DO IMPOSTO APURADO - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS ST|01072014|")

        ' Starts 01/10/2013. BA100002 further down carries this text from 01/07/2013 to
        ' 30/09/2013.
        combo.Items.Add("BA150001|DÉBITO ESPECIAL - RECOLHIMENTO NA ENTRADA, QUANDO O ICMS_ST NÃO FOR DESTACADO NO DOCUMENTO FISCAL PELO CONTRIBUINTE SUBSTITUTO|01102013|")
        ' Starts 01/12/2013 with no end.
        combo.Items.Add("BA150002|DÉBITO ESPECIAL - ICMS_ST DIFERIDO PAGO PELO ADQUIRENTE|01122013|")
        ' Starts 01/12/2013 with no end.
        combo.Items.Add("BA150003|DÉBITO ESPECIAL - ICMS_ST RETIDO NAS PRESTAÇÕES DE SERVIÇOS DE TRANSPORTE - ART. 298 DO RICMS|01122013|")
        ' Starts 01/07/2013. The older entry ends 30/06/2013.
        combo.Items.Add("BA159999|DÉBITO ESPECIAL - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS ST|01072013|")

        ' The BA2 and BA3 codes from here all start 01/01/2017 with no end date. BA209998,
        ' BA209999, BA219999, BA229998, BA229999, BA239999, BA249999 and BA259999 also have
        ' 2016-only entries at the end of this branch.
        combo.Items.Add("BA209998|OUTROS DÉBITOS - VALOR DO SALDO CREDOR APURADO - ICMS DESTINO, TRANSFERIDO PARA O REGISTRO E110|01012017|")
        ' The 2016-only BA209999 entry further down covers the year before this one starts.
        combo.Items.Add("BA209999|OUTROS DÉBITOS - AJUSTE DE APURAÇÃO DO ICMS DESTINO DEVIDO PARA A BAHIA|01012017|")
        ' The 2016-only BA219999 entry further down covers the year before this one starts.
        combo.Items.Add("BA219999|ESTORNO DE CRÉDITOS - AJUSTE DE APURAÇÃO DO ICMS DESTINO DEVIDO PARA A BAHIA|01012017|")
        ' The 2016-only BA229998 entry further down covers the year before this one starts.
        combo.Items.Add("BA229998|OUTROS CRÉDITOS - VALOR DO SALDO DEVEDOR APURADO - ICMS DESTINO, TRANSFERIDO PARA O REGISTRO E110|01012017|")
        ' The 2016-only BA229999 entry further down covers the year before this one starts.
        combo.Items.Add("BA229999|OUTROS CRÉDITOS - AJUSTE DE APURAÇÃO DO ICMS DESTINO DEVIDO PARA A BAHIA|01012017|")
        ' The 2016-only BA239999 entry further down covers the year before this one starts.
        combo.Items.Add("BA239999|ESTORNO DE DÉBITOS - AJUSTE DE APURAÇÃO DO ICMS DESTINO DEVIDO PARA A BAHIA|01012017|")
        ' The 2016-only BA249999 entry further down covers the year before this one starts.
        combo.Items.Add("BA249999|DEDUÇÕES - VALOR DEDUZIDO DA APURAÇÃO DO ICMS DESTINO DEVIDO PARA A BAHIA|01012017|")
        ' The 2016-only BA259999 entry further down covers the year before this one starts.
        combo.Items.Add("BA259999|DÉBITO ESPECIAL - RECOLHIMENTO DE ICMS DESTINO DEVIDO PARA A BAHIA|01012017|")

        ' Starts 01/01/2017; no BA3 code has a 2016 entry.
        combo.Items.Add("BA309998|OUTROS DÉBITOS - VALOR DO SALDO CREDOR APURADO - FCP, TRANSFERIDO PARA O REGISTRO E110|01012017|")
        ' Starts 01/01/2017 with no end.
        combo.Items.Add("BA309999|OUTROS DÉBITOS - AJUSTE DE APURAÇÃO DO FCP DEVIDO PARA A BAHIA|01012017|")
        ' Starts 01/01/2017 with no end.
        combo.Items.Add("BA319999|ESTORNO DE CRÉDITOS - AJUSTE DE APURAÇÃO DO FCP DEVIDO PARA A BAHIA|01012017|")
        ' Starts 01/01/2017 with no end.
        combo.Items.Add("BA329998|OUTROS CRÉDITOS - VALOR DO SALDO DEVEDOR APURADO - FCP, TRANSFERIDO PARA O REGISTRO E110|01012017|")
        ' Starts 01/01/2017 with no end.
        combo.Items.Add("BA329999|OUTROS CRÉDITOS - AJUSTE DE APURAÇÃO DO FCP DEVIDO PARA A BAHIA|01012017|")
        ' Starts 01/01/2017 with no end.
        combo.Items.Add("BA339999|ESTORNO DE DÉBITOS - AJUSTE DE APURAÇÃO DO FCP DEVIDO PARA A BAHIA|01012017|")
        ' Starts 01/01/2017 with no end.
        combo.Items.Add("BA349999|DEDUÇÕES - VALOR DEDUZIDO DA APURAÇÃO DO FCP DEVIDO PARA A BAHIA|01012017|")
        ' Starts 01/01/2017 with no end.
        combo.Items.Add("BA359999|DÉBITO ESPECIAL - RECOLHIMENTO DE FCP DEVIDO PARA A BAHIA|01012017|")

        ' From here on the entries are mostly older versions of codes already listed above,
        ' usually without the category prefix and ending on or before 30/06/2014. A few codes
        ' appear only in this part, such as BA000004, BA000005, BA000160 and BA020019.
        combo.Items.Add("BA000001|REMETENTE - TRANSFERÊNCIA DO SALDO CREDOR - ENTRE ESTABELECIMENTOS DA MESMA EMPRESA LOCALIZADOS NA MESMA UF - ART. 306, § ÚNICO DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014. The BA000002 entry above starts the next day.
        combo.Items.Add("BA000002|DESTINATÁRIO - TRANSFERÊNCIA DO SALDO DEVEDOR - ENTRE ESTABELECIMENTOS DA MESMA EMPRESA LOCALIZADOS NA MESMA UF - ART. 306, § ÚNICO DO RICMS|01072013|30062014")
        ' In this older set BA000003, BA000004 and BA000005 cover only 01/07/2013 to 30/09/2013.
        ' Their descriptions match BA050001, BA050002 and BA050003 above, which start 01/10/2013.
        combo.Items.Add("BA000003|OUTROS DÉBITOS - RECOLHIMENTO ANTECIPADO DO ICMS REFERENTE A DIFERENCIAL DE ALÍQUOTA - AQUISIÇÃO PARA O ATIVO IMOBILIZADO|01072013|30092013")
        ' Worked check for this single-day range: 01/01/2022 passes both the start and end tests,
        ' and 02/01/2022 fails the end test.
        combo.Items.Add("BA000003|OUTROS DƒBITOS - VALOR APROPRIADO REFERENTE AO ICMS DIFERIDO - BIODIESEL - ART. 399-C, ¤ 1¼ DO RICMS|01012022|01012022")
        ' Runs 01/07/2013 to 30/09/2013.
        combo.Items.Add("BA000004|OUTROS DÉBITOS - RECOLHIMENTO ANTECIPADO DO ICMS REFERENTE A DIFERENCIAL DE ALÍQUOTA - AQUISIÇÃO DE MATERIAL DE USO E CONSUMO|01072013|30092013")
        ' Runs 01/07/2013 to 30/09/2013.
        combo.Items.Add("BA000005|OUTROS DÉBITOS - RECOLHIMENTO ANTECIPADO DO ICMS REFERENTE A DIFERENCIAL DE ALÍQUOTA - AQUISIÇÃO DE SERVIÇO DE TRANSPORTE|01072013|30092013")
        ' This entry is valid only from 01/07/2014 to 30/09/2014. The BA020160 entry further down
        ' has the same range, while the BA020160 entry above starts 01/01/2019 with a different
        ' description.
        combo.Items.Add("BA000160|OUTROS DÉBITOS - SISTEMISTA PROAUTO - CRÉDITOS ACUMULADOS DE ICMS TRANSFERIDOS, Lei 7.537/99 E DECRETO 7.989/01|01072014|30092014")

        ' Runs 01/01/2009 to 30/06/2013, without the category prefix.
        combo.Items.Add("BA009999|OUTROS DÉBITOS PARA AJUSTE DE APURAÇÃO ICMS|01012009|30062013")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA010001|OPERAÇÃO OU PRESTAÇÃO SUBSEQUENTE ISENTA OU NÃO TRIBUTADA - IMPREVISÍVEL NA ENTRADA - ART. 312, I, II DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA010002|OPERAÇÃO OU PRESTAÇÃO SUBSEQUENTE COM REDUÇÃO DA BASE DE CÁLCULO - ART. 312 §1º DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA010003|PRODUTOS SINISTRADOS, DETERIORADOS, PERECIDOS, FURTADOS, ROUBADOS, EXTRAVIADOS OU COM QUEBRA ANORMAL - ART. 312, IV DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA010004|PRODUTOS QUE MUDAM A DESTINAÇÃO APÓS A ENTRADA,  SENDO DESTINADOS AO USO OU CONSUMO ART. 33, I DA LEI COMPLEMENTAR 87/96|01072013|30062014")
        ' This is the first of the three BA010005 ranges.
        combo.Items.Add("BA010005|ESTORNO DE CRÉDITOS FISCAIS RELATIVOS A MERCADORIAS E BENS ADQUIRIDOS E A SERVIÇOS TOMADOS, VINCULADOS A OPERAÇÕES SUBSEQUENTES AMPARADAS PELOS BENEFÍCIOS PREVISTOS NOS ARTS. 1º, 2º, 3º-B, 3º-D e 3º-E DO DECRETO 7799/00 - ART. 6º DO DEC. 7799/00 c/c ART. 312 §5º DO RICMS|01072013|30062014")
        ' This is the second of the three BA010005 ranges.
        combo.Items.Add("BA010005|ESTORNO DE CRÉDITOS - ESTORNO DE CRÉDITOS FISCAIS RELATIVOS A MERCADORIAS E BENS ADQUIRIDOS E A SERVIÇOS TOMADOS, VINCULADOS A OPERAÇÕES SUBSEQUENTES AMPARADAS PELOS BENEFÍCIOS PREVISTOS NOS ARTS. 1º, 2º, 3º-B, 3º-D e 3º-E DO DECRETO 7799/00 - ART. 6º DO DEC. 7799/00 c/c ART. 312 §5º DO RICMS|01072014|30062022")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA010006|ADQUIRIDOS DE INDUSTRIAL COM INCENTIVO FISCAL - O QUE EXCEDER AO IMPOSTO REFERENTE À SAÍDA - ART. 312, V DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA010007|TRATAMENTO E CONTROLE DE EFLUENTES IND. E DOMÉSTICOS - ART. 266, XI, §4º RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA010008|PRODUTOS UTILIZADOS EM FIM ALHEIO À ATIVIDADE DO ESTABELECIMENTO - ART. 312, III c/c ART. 310, IX DO RICMS|01072013|30062014")
        ' Runs 01/01/2009 to 30/06/2013.
        combo.Items.Add("BA019999|ESTORNO DE CRÉDITOS PARA AJUSTE DE APURAÇÃO ICMS|01012009|30062013")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020001|LANÇAMENTO DO CRÉDITO FISCAL EM ATRASO - FORA DO PERÍODO DA ENTRADA - PRAZO DE CINCO ANOS - ART. 315, II DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020002|CRÉDITO REFERENTE AO PAGAMENTO DA ANTECIPAÇÃO PARCIAL - CONTRIBUINTES QUE APURAM O IMPOSTO PELO REGIME NORMAL - ART. 309, II DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020003|AQUISIÇÃO DE ATIVO IMOBILIZADO - CIAP - CONTROLE DO CRÉDITO MENSAL - ART. 309, VII, §2º DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020004|OPÇÃO PELO CRÉDITO PRESUMIDO DE 20% - TRANSPORTE RODOVIÁRIO, AQUAVIÁRIO, DUTOVIÁRIO OU FERROVIÁRIO - ART. 270, III, B DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020005|REMETENTE - TRANSFERÊNCIA DO SALDO DEVEDOR - ENTRE ESTABELECIMENTOS DA MESMA EMPRESA LOCALIZADOS NA MESMA UF - ART. 306, § ÚNICO DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020006|DESTINATÁRIO - TRANSFERÊNCIA DO SALDO CREDOR - ENTRE ESTABELECIMENTOS DA MESMA EMPRESA LOCALIZADOS NA MESMA UF - ART. 306, § ÚNICO DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020007|ESTOQUE DE MERCADORIAS - EXCLUSÃO DO SIMPLES NACIONAL PASSANDO A APURAR O IMPOSTO PELO REGIME NORMAL - RECUPERAÇÃO DE CRÉDITOS - PRODUTOS TRIBUTADOS NORMALMENTE - ART. 226, III, C, §2º DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020008|CRÉDITO NA AQUISIÇÃO DE EMPRESAS QUE APURAM PELO SIMPLES NACIONAL - NF EMITIDA NOS TERMOS DA RESOLUÇÃO Nº94 DO CGSN - ART. 57 DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020009|CRÉDITO PRESUMIDO - CONTRIBUINTES NORMAIS - AQUISIÇÕES INTERNAS JUNTO ÀS ME´s E EPP´s INDUSTRIAIS DO SIMPLES NACIONAL - ART. 269, X DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020010|CRÉDITO PRESUMIDO - SAÍDAS INTERESTADUAIS - CELEBRAÇÃO DE TERMO DE ACORDO CONFORME ART. 7º DO DECRETO 7799/00 - ART. 2º DO DEC. 7799/00|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020011|DEVOLUÇÃO - MERCADORIA SUBSTITUÍDA - RECUPERAÇÃO DO ICMS NORMAL E RETIDO - ART. 299, §1º DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020012|VENDA INTERESTADUAL - CONV. OU PROT. - MERCADORIA SUBSTITUÍDA ANTERIORMENTE - RECUPERAÇÃO DO ICMS NORMAL E RETIDO - ART. 301, §1º DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020013|VENDA INTERESTADUAL - CONV. OU PROT. - MERCADORIA SUBSTITUÍDA ANTERIORMENTE- DESTAQUE DO ICMS NORMAL NO DOC. FISCAL - RECUPERAÇÃO CRÉDITO DA NF ENTRADA - ART. 301, I DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020014|ERRO NA ESCRITURAÇÃO DO LIVRO OU NO PREPARO DO DOCUMENTO DE ARRECADAÇÃO - ART. 309, IX, 308, 307 RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020015|CRÉDITO PRESUMIDO - USINAS DE AÇÚCAR - ART. 270, VII DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020016|CRÉDITO PRESUMIDO - AQUISIÇÕES DE PRODUTOS DIFERIDOS JUNTO A PRODUTOR RURAL OU EXTRATOR NÃO EQUIPARADO A COMERCIANTE OU INDUSTRIAL - ART. 269, VI DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020017|CRÉDITO PRESUMIDO - FABRICANTES DE PRODUTOS DERIVADOS DE LEITE - ART. 270, VIII DO RICMS|01072013|30062014")
        ' Decreto 6.734/97 is also named by BA010110 and BA020110, which start 01/07/2014, the day
        ' after this range ends.
        combo.Items.Add("BA020018|CRÉDITO PRESUMIDO - ATENDENDO AS CONDIÇÕES DO DECRETO 6.734/97|01072013|30062014")
        ' This code appears only in this older set and runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020019|CRÉDITO PRESUMIDO - ATENDENDO AS CONDIÇÕES DO DECRETO 4.316/97|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020020|RECUPERAÇÃO DE CRÉDITO - MERCADORIA DESTINADA A PRESTAÇÃO DE SERVIÇO POR EMPRESA COM ATIVIDADE MISTA QUANDO A SAÍDA FOR TRIBUTADA PELO ICMS - ART. 310, IV DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020021|MERCADORIA SUBSTITUÍDA - VENDA INTERESTADUAL - SEM CONVENIO OU PROTOCOLO - ATENDENDO AS FORMALIDADES - ART. 302, I DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020022|RETORNO DA VENDA FORA DO ESTABELECIMENTO - ÚLTIMO DIA DO MÊS - VENDA EFETUADA EM OUTRO ESTADO - ART. 346, II DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020023|CRÉDITO PRESUMIDO - TRANSF. INTERESTADUAL DE MATERIAL DE USO OU CONSUMO - DIFERENÇA APURADA - ART. 269, I DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020024|CRÉDITO PRESUMIDO - EMPRESAS PRODUTORAS DE DISCOS FONOGRÁFICOS E OUTROS SUPORTES COM SONS GRAVADOS - ART. 270, I DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020025|CRÉDITO PRESUMIDO - INDÚSTRIAS CERAMISTAS - TELHAS, TIJOLOS, BLOCOS, LAJOTAS E MANILHAS - ART. 270, II DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020026|CRÉDITO PRESUMIDO - OBRAS DE ARTE - ART. 269, II DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020027|CRÉDITO PRESUMIDO - FABRICANTES DE LEITE DE COCO, COCO RALADO, ÓLEO DE DENDÊ E DE CARVÃO ATIVADO A PARTIR DA CASCA DO COCO DE DENDÊ - ART. 270, VI DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020028|CRÉDITO PRESUMIDO - FABRICANTES DE ÓLEO REFINADO DE SOJA OU DE ALGODÃO - ART. 269, IV DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020029|CRÉDITO PRESUMIDO - FABRICANTES DE BISCOITOS OU BOLACHAS QUE ADQUIRIREM A QUALQUER TÍTULO FARINHA DE TRIGO OU MISTURA DE FARINHA DE TRIGO - ART. 269, VII, 377 DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020030|CRÉDITO PRESUMIDO - CONTRIBUINTE CRIADOR E PRODUTOR DE LAGOSTA E CAMARÃO INSCRITO NA CADASTRO ESTADUAL - TERMO DE ACORDO - ART. 270, IX DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020031|CRÉDITO PRESUMIDO - FABRICANTES DE TELHAS DE CONCRETO - NCM 6810.19.00 - ART. 269, XI DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020032|CRÉDITO PRESUMIDO - SAÍDAS INTERESTADUAIS - COMERCIALIZAÇÕES VIA INTERNET OU TELEMARKETING - DESTINADAS A NÃO CONTRIBUINTES - TERMO DE ACORDO - ART. 3º-G DO DEC. 7799/00|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020033|CRÉDITO PRESUMIDO - INDUSTRIAIS NAS SAÍDAS DE POLPAS DE FRUTAS, SUCOS, NÉCTARES E CONCENTRADOS DE FRUTAS - ART. 269, XIII DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020034|CRÉDITO PRESUMIDO - CONTRIBUINTES QUE EFETUAREM OPERAÇÕES INTERESTADUAIS DOS EQUIPAMENTOS, PARTES E PEÇAS IMPORTADOS NOS TERMOS DO ART. 85-B - ART. 269, III DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020035|CRÉDITO PRESUMIDO - PRODUTOS ÓTICOS - OPERAÇÕES INTERNAS - NCM - TERMO DE ACORDO - ATÉ 31/05/2015 - ART. 269, XII DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020036|CRÉDITO PRESUMIDO - INDUSTRIAIS DO RAMO DE VESTUÁRIO, CALÇADOS E ARTEFADOS DE TECIDOS - ATENDENDO ÀS CONDIÇÕES - ART. 270, V, §2º DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020037|CRÉDITO PRESUMIDO - CONTRIBUINTES QUE EXERCEM ATIVIDADES DE MINERAÇÃO - SAÍDAS COM MINÉRIO DE COBRE - ART. 270, XI DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020038|RESSARCIMENTO DA SUBST. TRIBUTÁRIA - OPERAÇÃO SUBSEQUENTE ISENTA OU COM NÃO INCIDÊNCIA - ART. 300, I DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA020039|RESSARCIMENTO DA SUBST. TRIBUTÁRIA - DIFERENÇA A MAIS - AQUISIÇÃO DE MATERIAL DE USO, CONSUMO OU ATIVO IMOBILIZADO - ART. 300, II DO RICMS|01072013|30062014")
        ' Runs 01/07/2014 to 30/09/2014.
        combo.Items.Add("BA020160|OUTROS CRÉDITOS - SISTEMISTA PROAUTO - CRÉDITOS ACUMULADOS DE ICMS RECEBIDOS - LEI 7.537/99 E DECRETO 7.989/01|01072014|30092014")

        ' Runs 01/01/2009 to 30/06/2013.
        combo.Items.Add("BA029999|OUTROS CRÉDITOS PARA AJUSTE DE APURAÇÃO ICMS|01012009|30062013")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030001|CANCELAMENTO DE BILHETE DE PASSAGEM RODOVIÁRIO - ANTES DO INÍCIO DA PRESTAÇÃO - ART. 182 DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030002|MERCADORIA SUBSTITUÍDA - VENDA PARA EMPRESAS COM DIREITO AO CRÉDITO FISCAL - MP, MS, EMBALAGENS, INSUMOS - ART. 292, §1º, I, II, III, IV DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030003|MERCADORIA SUBSTITUÍDA - VENDA PARA EMPRESAS DE TRANSPORTE COM DIREITO AO CRÉDITO - COMBUSTÍVEIS, LUBRIF., OUTRAS - ART. 292, §1º, V DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030004|MERCADORIA SUBSTITUÍDA - VENDA PARA ATIVO IMOBILIZADO COM DIREITO AO CRÉDITO FISCAL - ART. 292, §1º, VI DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030005|DEVOLUÇÃO - MERCADORIA SUBSTITUÍDA - DESTAQUE DO ICMS NORMAL NO DOC. FISCAL - ART. 299, I DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030006|DIFERENÇA DE ALÍQUOTA - MATERIAL DE USO, CONSUMO OU ATIVO - DEVOLUÇÃO - IMPOSTO JÁ RECOLHIDO - ART. 453 DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030007|REGULARIZAÇÕES - ERROS NO DOCUMENTO FISCAL OU NO CÁLCULO DO IMPOSTO - MÊS FUTURO - DAE SEPARADO - ART. 83, §1º DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030008|REMESSA DE MERCADORIA PARA VENDA FORA DO ESTABELECIMENTO - ÚLTIMO DIA DO MÊS - VALOR DESTACADO NA NF DE REMESSA - ART. 346, I DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030009|FORNECIMENTO DE ENERGIA ELÉTRICA - COM ELABORAÇÃO DO RELATÓRIO INTERNO - REGIME ESPECIAL - AJ. SINIEF. 28/89 - ART. 397, VI, §§§ 1º,2º, 3º RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030010|DEVOLUÇÃO - ENTRADA SEM AQUISIÇÃO DE CRÉDITO FISCAL - ART. 452 DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA030011|MERCADORIA SUBSTITUÍDA - VENDA INTERESTADUAL -SEM CONVENIO OU PROTOCOLO - ART. 302, II DO RICMS|01072013|30062014")
        ' Runs 01/01/2009 to 30/06/2013.
        combo.Items.Add("BA039999|ESTORNO DE DÉBITOS PARA AJUSTE DE APURAÇÃO ICMS|01012009|30062013")

        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA040001|SALDO CREDOR DO PERÍODO ANTERIOR - ART. 305 §1º DO RICMS|01072013|30062014")
        ' This code appears only in this older set and runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA040002|DILAÇÃO DO PRAZO DO ICMS CONFORME RESOLUÇÃO RELATIVA AO PROGRAMA DESENVOLVE - ART. 3º e 5º DO DEC. 8205/02|01072013|30062014")
        ' This code appears only in this older set and runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA040003|CRÉDITO ACUMULADO TRANSFERIDO DE TERCEIROS - ART. 317, §6º DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA040004|ABATIMENTO REFERENTE AO TÍTULO DE INCENTIVO DO FAZCULTURA CONFORME DECRETO 12901/2011 - ART. 23, 26 DO DEC. 12901/11|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA040005|ABATIMENTO REFERENTE AO TÍTULO DE INCENTIVO DO FAZATLETA CONFORME DECRETO 9609/2005 - ART. 14, 17 DO DEC. 9609/05|01072013|30062014")
        ' This is the middle BA049999 range, from 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA049999|DEDUÇÕES DO IMPOSTO APURADO - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS|01072013|30062014")
        ' This range, 01/01/2009 to 30/06/2013, is earlier than the BA049999 entry added just
        ' before it. Within one code the entries are not kept in date order.
        combo.Items.Add("BA049999|DEDUÇÃO DO IMPOSTO APURADO NA DE APURAÇÃO ICMS|01012009|30062013")

        ' This single day, 01/10/2019, comes just before BA050005's open range.
        combo.Items.Add("BA050005|ESTORNO DE DÉBITOS - LANÇAMENTO RELATIVO AO FECEP - ART. 16A DA LEI 7014/96|01102019|01102019")
        ' This single day, 01/11/2019, comes just before BA050006's open range.
        combo.Items.Add("BA050006|ESTORNO DE DÉBITOS - IMPOSTO PAGO ANTES DA SAÍDA DAS MERCADORIAS - ART. 332, V, do RICMS|01112019|01112019")
        ' Runs 01/01/2009 to 30/06/2013.
        combo.Items.Add("BA059999|DÉBITO ESPECIAL DE ICMS|01012009|30062013")

        ' Runs 01/01/2009 to 30/06/2013.
        combo.Items.Add("BA099999|CONTROLE DE ICMS EXTRA-APURAÇÃO|01012009|30062013")

        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA100001|ATACADISTAS, REVENDEDORES E VAREJISTAS - AJUSTE DE ESTOQUE - INCLUSÃO NA SUBST. TRIBUTÁRIA - ART. 289, §1º, IV DO RICMS|01072013|30062014")
        ' Runs 01/07/2013 to 30/09/2013. BA150001 carries the same text from 01/10/2013.
        combo.Items.Add("BA100002|OUTROS DÉBITOS - RECOLHIMENTO NA ENTRADA, QUANDO O ICMS_ST NÃO FOR DESTACADO NO DOCUMENTO FISCAL PELO CONTRIBUINTE SUBSTITUTO|01072013|30092013")
        ' Runs 01/01/2009 to 30/06/2013.
        combo.Items.Add("BA109999|OUTROS DÉBITOS PARA AJUSTE DE APURAÇÃO ICMS ST|01012009|30062013")

        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA110001|OPERAÇÃO INTERESTADUAL - MISTURA DE ÓLEO DIESEL COM BIODIESEL - VOLUME DO BIODIESEL REMETIDO - CONV. 110/07 Cláusula vigésima primeira §10º|01072013|30062014")
        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA110002|OPERAÇÃO INTERESTADUAL - MISTURA DE AEAC COM GASOLINA - VOLUME DO AEAC REMETIDO - CONV. 110/07 Cláusula vigésima primeira §10º|01072013|30062014")
        ' Runs 01/01/2009 to 30/06/2013.
        combo.Items.Add("BA119999|ESTORNO DE CRÉDITOS PARA AJUSTE DE APURAÇÃO ICMS ST|01012009|30062013")

        ' This single day, 01/01/2022, comes just before BA120003's open range.
        combo.Items.Add("BA120003|OUTROS CRƒDITOS - VALOR APROPRIADO REFERENTE AO ICMS DIFERIDO - BIODIESEL - ART. 399-C, ¤ 2¼ DO RICMS|01012022|01012022")
        ' Runs 01/01/2009 to 30/06/2013.
        combo.Items.Add("BA129999|OUTROS CRÉDITOS PARA AJUSTE DE APURAÇÃO ICMS ST|01012009|30062013")

        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA130001|RETORNO DA VENDA FORA DO ESTABELECIMENTO - ÚLTIMO DIA DO MÊS - MERCADORIA SUJEITA À SUBSTITUIÇÃO TRIBUTÁRIA POR ANTECIPAÇÃO - ART. 347, I, E DO RICMS|01072013|30062014")
        ' Runs 01/01/2009 to 30/06/2013.
        combo.Items.Add("BA139999|ESTORNO DE DÉBITOS PARA AJUSTE DE APURAÇÃO ICMS ST|01012009|30062013")

        ' Runs 01/07/2013 to 30/06/2014.
        combo.Items.Add("BA140001|ABATIMENTO DO ICMS RETIDO EM VIRTUDE DE SER O SUBSTITUTO TRIBUTÁRIO E MEDIANTE A NF DE RESSARCIMENTO DO FAZATLETA - ART. 2º, XIII, 14, 17, DO DEC. 9609/2005; ART. 2º DA PORT. 288/02|01072013|30062014")
        ' This is the earliest BA149999 range, ending 30/06/2013.
        combo.Items.Add("BA149999|DEDUÇÃO DO IMPOSTO APURADO NA APURAÇÃO ICMS ST|01012009|30062013")
        ' This is the middle BA149999 range, ending 30/06/2014.
        combo.Items.Add("BA149999|DEDUÇÕES DO IMPOSTO APURADO - OCORRÊNCIAS NÃO ESPECIFICADAS ANTERIORMENTE - ICMS ST|01072013|30062014")

        ' Runs 01/01/2009 to 30/06/2013.
        combo.Items.Add("BA159999|DÉBITO ESPECIAL DE ICMS ST|01012009|30062013")

        ' These entries are valid only in 2016 (01/01/2016 to 31/12/2016), and their descriptions
        ' cover ICMS destino and FCP together. From 01/01/2017 the same BA2 codes above cover ICMS
        ' destino only, and separate BA3 codes cover FCP.
        combo.Items.Add("BA209998|OUTROS DÉBITOS - VALOR DO SALDO CREDOR APURADO, TRANSFERIDO PARA O REGISTRO E110|01012016|31122016")
        ' Valid from 01/01/2016 to 31/12/2016.
        combo.Items.Add("BA209999|OUTROS DÉBITOS - AJUSTE DE APURAÇÃO DO ICMS DESTINO/FCP DEVIDO PARA A BAHIA|01012016|31122016")
        ' Valid from 01/01/2016 to 31/12/2016.
        combo.Items.Add("BA219999|ESTORNO DE CRÉDITOS - AJUSTE DE APURAÇÃO DO ICMS DESTINO/FCP DEVIDO PARA A BAHIA|01012016|31122016")
        ' Valid from 01/01/2016 to 31/12/2016.
        combo.Items.Add("BA229998|OUTROS CRÉDITOS - VALOR DO SALDO DEVEDOR APURADO, TRANSFERIDO PARA O REGISTRO E110|01012016|31122016")
        ' Valid from 01/01/2016 to 31/12/2016.
        combo.Items.Add("BA229999|OUTROS CRÉDITOS - AJUSTE DE APURAÇÃO DO ICMS DESTINO/FCP DEVIDO PARA A BAHIA|01012016|31122016")
        ' Valid from 01/01/2016 to 31/12/2016.
        combo.Items.Add("BA239999|ESTORNO DE DÉBITOS - AJUSTE DE APURAÇÃO DO ICMS DESTINO/FCP DEVIDO PARA A BAHIA|01012016|31122016")
        ' Valid from 01/01/2016 to 31/12/2016.
        combo.Items.Add("BA249999|DEDUÇÕES - VALOR DEDUZIDO DA APURAÇÃO DO ICMS DESTINO/FCP DEVIDO PARA A BAHIA|01012016|31122016")
        ' This 2016-only range is the last BA entry.
        combo.Items.Add("BA259999|DÉBITO ESPECIAL - RECOLHIMENTO DE ICMS DESTINO/FCP DEVIDO PARA A BAHIA|01012016|31122016")

    ElseIf UF = "PA" Then

        ' PA uses the pipe layout with 10-character codes. Many general codes here stop at
        ' 30/06/2022, while many new codes start 01/05/2022 or 01/07/2022. A date in May or June
        ' 2022 therefore falls inside both sets.
        combo.Items.Add("PA00000999|Outros Créditos por Entrada.|01012009|30062022")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA10000001|Crédito Presumido - Operações Interestaduais com gado bovino (Art. 19, § 1º, Anexo I, RICMS)|01012009|30062022")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA10000002|Crédito Presumido - Saída de produtos comestíveis resultantes do abate de gado bovino com regime especial (Art. 22, Anexo I, RICMS)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA10000003|Crédito Presumido - Saídas internas de gado bovino, sem regime especial (Art. 25, Anexo I, RICMS)|01052022|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000004|Crédito Presumido - Saídas de charque, defumados, embutidos e outros derivados da verticalização industrial de carne (Art. 27, Anexo I, RICMS)|01012009|")
        ' Runs 01/01/2009 to 01/01/2022. The end is the first day of a month, so for a January
        ' 2022 period only the 1st passes the end test.
        combo.Items.Add("PA10000005|Crédito Presumido - Regime Especial Atacadista/Varejista (Art. 126, Anexo I, RICMS)|01012009|01012022")
        ' Runs 01/01/2009 to 01/01/2022.
        combo.Items.Add("PA10000006|Crédito Presumido - Regime Especial Atacadista/Varejista - Operações Cesta Básica (Art. 130, I, Anexo I, RICMS)|01012009|01012022")
        ' Runs 01/01/2009 to 01/01/2022.
        combo.Items.Add("PA10000007|Crédito Presumido - Regime Especial Atacadista/Varejista - Operações c/ Bebida Alcoólica (Art. 130, II, Anexo I, RICMS)|01012009|01012022")
        ' Runs 01/01/2009 to 01/01/2022.
        combo.Items.Add("PA10000008|Credito presumido - Regime especial Atacadista/Varejista - Operações p/ a Administração Direta e Indireta (Art. 129, § 2º, Anexo I, RICMS)|01012009|01012022")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000009|Crédito Presumido - Saídas de produtos derivados do leite in natura (Art. 145, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000010|Crédito Presumido - Saídas de pescado submetido a processo de industrialização (Art. 153, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000011|Crédito Presumido - Saídas interestaduais de peixe, exceto a promovida por estabelecimento industrial (Art. 156, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000012|Crédito Presumido - Saídas de produtos fabricados pela Indústria oleiro-cerâmica (Art. 161, Anexo I, RICMS).|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000013|Crédito Presumido - Saída de castanha-do-pará promovida pelo estabelecimento industrial (Art. 167, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000014|Crédito Presumido - Saída de produtos de madeira, de fibras naturais e de madeira com metal promovida pelo estabelecimento industrial (Art. 170, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000015|Crédito Presumido - Saída interestadual de mel, demais produtos das abelhas e derivados apícolas, dotados de certificação da inspeção sanitária (Art. 187, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000016|Crédito Presumido - Saída de palmito promovida pelo estabelecimento industrial (Art. 198, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000017|Crédito Presumido - Fabricantes de sacaria de juta e malva (Art. 3º, Anexo IV, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000018|Crédito Presumido - Saídas internas de suco de laranja (Art. 8º, Anexo IV, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000019|Crédito Presumido - Fabricantes de açúcar deste Estado (Art. 9º, Anexo IV, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000020|Crédito Presumido - Saída interestadual com queijo promovida pelo fabricante deste Estado (Art. 10, Anexo IV, RICMS)|01012009|")

        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000023|Antecipação Especial do Imposto (Art. 114-E, Anexo I, RICMS)|01012009|")
        ' Runs 01/01/2009 to 31/01/2022, so every day of January 2022 passes the end test.
        combo.Items.Add("PA10000024|Antecipação de Imposto - Glosa de Crédito (Art. 114-J, Anexo I do RICMS)|01012009|31012022")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000025|Ressarcimento de ICMS Antecipado (Art. 116, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10000026|Antecipado por Saída (Art. 115, Anexo I, RICMS - Produtos do Apêndice II)|01012009|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA10000027|Crédito Presumido - Saídas do comércio atacadista mediante regime especial (Art. 363, I, Anexo I, RICMS)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA10000028|Crédito presumido - Cesta Básica fornecido a Órgãos da Administração Pública Estadual Direta, Indireta e Fundacional 30% (art. 129,§ 2º, I,  Anexo I, RICMS-PA)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA10000029|Crédito presumido - Operações de industrialização em território paraense com o produto bebida alcoólica, classificado nos códigos 2204 a 2208, da Nomenclatura Comum do Mercosul -NCM (art. 351, Anexo I, RICMS)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA10000030|Crédito presumido - derivados da mandioca beneficiados e industrializados no Estado em operaçoes interestaduais (art. 180, Anexo I,  RICMS-PA)|01052022|")
        ' This range lasts two days, 01/05/2022 to 02/05/2022.
        combo.Items.Add("PA10000031|Outros créditos - Ressarcimento de ICMS antecipado oriundos de saídas interestaduais (art. 116, III, RICMS/PA)|01052022|02052022")
        ' Starts 01/09/2015, the day after PA12000029 and PA12000030 end.
        combo.Items.Add("PA10000032|Recebimento de Crédito Outorgado do ICMS, relativo a transferência de crédito de Cheque Moradia|01092015|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA10000033|Crédito presumido - Cesta Básica (art. 126, Anexo I,  RICMS-PA)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA10000034|Outros créditos  - Nas operações interestaduais de produtos farmacêuticos já alcançados pela antecipação, (art. 216, Anexo I, RICMS/PA)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA10000035|Outros Créditos -Saldo devedor transferido para recolhimento único do mesmo grupo (Art. 95, 97 e 98, do RICMS-PA)|01052022|")

        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA10000996|Crédito Extemporâneo|01012009|30062022")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA10000997|Outros Créditos Presumidos|01012009|30062022")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA10000998|Outras Antecipações|01012009|30062022")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA10000999|Outros Créditos.|01012009|30062022")

        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10001021|Crédito Presumido - Prestador de serviço de transporte (Art. 7º, Anexo IV, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA10001022|Crédito Presumido - Prestador de serviço de transporte aéreo (Art. 11º, Anexo IV, RICMS)|01012009|")

        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA11000031|Ressarcimento de imposto retido (Art. 648, II, e 657, RICMS)|01012009|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA11000032|Outros créditos - ICMS retido em operações de substituição tributária (Art. 664, RICMS)|01052022|")

        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA12000027|Saldo Credor Transferido entre Estabelecimento do mesmo Grupo (Art. 74, VI, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA12000028|Saldos Credores Transferido para outro Contribuinte (Art. 74, VI, RICMS)|01012009|")
        ' Runs 01/01/2009 to 31/08/2015.
        combo.Items.Add("PA12000029|Recebimento de Crédito Outorgado do ICMS, relativo a transferência de crédito de Cheque Moradia - Outro estabelecimento do mesmo grupo (Art. 5°,§ 5º, II, IN 19/2003)|01012009|31082015")
        ' Runs 01/01/2009 to 31/08/2015.
        combo.Items.Add("PA12000030|Recebimento de Crédito Outorgado do ICMS, relativo a transferência de crédito de Cheque Moradia - Outro Contribuinte (Art. 5°,§ 5º, II, IN 19/2003)|01012009|31082015")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA12000031|Recebimento de Crédito Outorgado do ICMS, relativo a transferência de crédito do Programa Sua Casa (Cheque Moradia - IN 15/2015)|01052022|")

        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA20000001|Operações Interestaduais com Gado Bovino (Art. 19, §3º, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA20000002|Compras Governamentais (Art. 81, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA20000003|Remessa para venda em Feiras ou Eventos Similares (Art. 2º e 9º, VI, Anexo I, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA20000004|Diferença do Imposto (Art. 172, §3°, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA20000005|Diferença de Alíquotas - Mercadoria Devolvida (Art. 594, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA20000006|Remessa para fora do estabelecimento (Art. 16, VI, a, Anexo I, RICMS)|01012009|")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA20000007|Compensação por Homologação (Art. 79°, §3°, RICMS)|01012009|30062022")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA20000008|Estorno de Débito -  objetos de homologação de crédito fiscal (Art. 115,§ Único, Anexo I, RICMS - Produtos do Apêndice II)|01052022|")
        ' Starts 02/05/2022, one day after most of the new codes.
        combo.Items.Add("PA20000009|Estorno de Débito - Operações interestaduais com pescados criados em cativeiro (Art. 329, § 3º, Anexo I, RICMS)|02052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA20000010|Estorno de Débito -  70% (setenta por cento) do imposto debitado de compras governamentais (Art. 81, anexo I, RICMS)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA20000011|Estorno de Débito - Operação interestadual com trigo (Art. 123, N, Anexo I, RICMS)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA20000012|Estorno de Débito - Devolução de mercadorias|01052022|")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA20000999|Outros Estornos de Débitos|01012009|30062022")

        ' Starts 01/07/2022 with no end.
        combo.Items.Add("PA21000001|Estorno de débito - Substituição Tributária EC 87/15|01072022|")

        ' Starts 01/01/2011 with no end.
        combo.Items.Add("PA23000999|Estorno de débito; Apuração em Separado 1|01012011|")
        ' Starts 01/01/2011 with no end.
        combo.Items.Add("PA24000999|Estorno de débito; Apuração em Separado 2|01012011|")
        ' Starts 01/01/2011 with no end.
        combo.Items.Add("PA25000999|Estorno de débito; Apuração em Separado 3|01012011|")

        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA30000999|Outros Débitos por Saída.|01012009|30062022")
        ' This range ends 30/09/2010. PA70000016, added further down from 01/07/2022, has almost
        ' the same description.
        combo.Items.Add("PA40000001|ICMS diferencial de alíquota - aquisição de bens do ativo permanente (Art. 22, Parágrafo Único, do RICMS)|01012009|30092010")
        ' Ends 30/09/2010. PA70000017 carries nearly the same text from 01/07/2022.
        combo.Items.Add("PA40000002|ICMS diferencial de alíquota - aquisição de material de uso e consumo (Art. 22, Parágrafo Único, do RICMS)|01012009|30092010")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA40000007|Venda fora do estabelecimento em outra UF - ICMS devido a este Estado (Art. 16, VI, b, Anexo I, RICMS)|01012009|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA40000008|Outros Débitos - Saldo credor transferido para recolhimento único do mesmo grupo (Art. 95, 97 e 98, do RICMS)|01052022|")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA40000999|Outros Débitos|01012009|30062022")
        ' Runs 01/01/2009 to 30/09/2010.
        combo.Items.Add("PA40001003|Diferença de Alíquota - Prestação de Serviços de Transporte (Art. 22, Parágrafo Único, do RICMS)|01012009|30092010")
        ' Runs 01/01/2009 to 30/09/2010.
        combo.Items.Add("PA40001004|Diferença de Alíquota - Prestação de Serviços de Comunicação (Art. 22, Parágrafo Único, do RICMS)|01012009|30092010")

        ' Every entry in this PA40090 group has the same start and end date, 01/01/2009, so each
        ' is valid only on that day. Several of these descriptions recur under PA70000 codes with
        ' longer ranges, for example PA70000008 from 01/01/2009 with no end.
        combo.Items.Add("PA40090008|Antecipação Especial do Imposto (Art. 114-E, Anexo I, RICMS)|01012009|01012009")
        ' Single day, 01/01/2009.
        combo.Items.Add("PA40090009|Antecipação de Imposto - Glosa de Crédito (Art. 114-J, Anexo I do RICMS)|01012009|01012009")
        ' Single day, 01/01/2009.
        combo.Items.Add("PA40090010|Antecipação de Imposto (Art. 107, Anexo I, RICMS - Produtos do Apêndice I, com exceção dos itens 1 a 9, 11 a 19, 38 e 39)|01012009|01012009")
        ' Single day, 01/01/2009.
        combo.Items.Add("PA40090011|Antecipação de Imposto Cesta Básica (ítens 1 a 9, 11 a 19, 38 e 39 do Apêndice I, Art. 107, Anexo I, RICMS)|01012009|01012009")
        ' Single day, 01/01/2009.
        combo.Items.Add("PA40090012|Antecipação de Produtos Farmacêuticos (Art 708, § 2º, RICMS e § 1º, Art. 709) - Lista Negativa|01012009|01012009")
        ' Single day, 01/01/2009.
        combo.Items.Add("PA40090013|Antecipação de Produtos Farmacêuticos(Art 708, § 2º, RICMS e § 1º, Art. 709) - Lista Positiva|01012009|01012009")
        ' Single day, 01/01/2009.
        combo.Items.Add("PA40090014|Antecipação de Produtos Farmacêuticos(Art 708, § 2º, RICMS e § 1º, Art. 709) - Lista Neutra|01012009|01012009")
        ' Single day, 01/01/2009.
        combo.Items.Add("PA40090015|Antecipação de Saídas (Art. 115, Anexo I, RICMS - Produtos do Apêndice II)|01012009|01012009")
        ' Single day, 01/01/2009.
        combo.Items.Add("PA40090998|Outras Antecipações|01012009|01012009")

        ' Runs 01/01/2009 to 30/09/2010.
        combo.Items.Add("PA41000005|Diferença de Alíquota - Substituição Tributária (Art. 22, Parágrafo Único, do RICMS)|01012009|30092010")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA41000006|Remessa para venda em Feiras ou Eventos Similares (Art. 9º, VI, Anexo I, RICMS)|01012009|")

        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA42000016|Saldo Credor transferido entre estabelecimentos do mesmo Grupo (Art. 74, VI, RICMS)|01012009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA42000017|Saldo Credor transferido para outros Contribuintes (Art. 74, VI, RICMS)|01012009|")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA50000004|Compensação por Homologação (Art. 79°, §3°, I, RICMS)|01012009|30062022")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA50000005|Estorno de crédito quando for objeto de saída ou prestação de serviço não-tributada ou isenta, sendo esta circunstância imprevisível à data da entrada da mercadoria ou da utilização do serviço. (art. 68, I, RICMS)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA50000006|Estorno de Crédito - for integrada ou consumida em processo de industrialização, quando a saída do produto resultante não for tributada ou estiver isenta do imposto; (art. 68, II, RICMS)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA50000007|Estorno de Crédito - for objeto de saída com redução de base de cálculo, sendo esta circunstância imprevisível à data da entrada da mercadoria ou da utilização do serviço, hipótese em que o estorno deverá ser proporcional à parcela correspondente à redução; (art. 68, III, RICMS)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA50000008|Estorno de Crédito - vier a perecer, deteriorar-se ou ser objeto de roubo, furto ou extravio. (art. 68, V, RICMS)|01052022|")
        ' Starts 02/05/2022 with no end.
        combo.Items.Add("PA50000009|Estorno de Crédito - inexistir, por qualquer motivo, operação posterior; (art. 68, VI, RICMS)|02052022|")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA50000999|Outros Estornos de Créditos|01012009|30062022")
        ' Runs 01/01/2009 to 31/08/2015.
        combo.Items.Add("PA52000001|Estorno em razão de transferência de crédito de Cheque Moradia - Outro estabelecimento do mesmo grupo (Art. 5°, § 5º, VI, IN 19/2003)|01012009|31082015")
        ' Runs 01/01/2009 to 31/08/2015.
        combo.Items.Add("PA52000002|Estorno em razão de transferência de crédito de Cheque Moradia - Outro contribuinte (Art. 5°, § 5º, VI, IN 19/2003)|01012009|31082015")
        ' Runs 01/01/2009 to 31/08/2015.
        combo.Items.Add("PA52000003|Estorno para liquidação de Crédito Tributário - Compensação de Cheque Moradia (Art. 5°, § 7º, IN 19/2003)|01012009|31082015")
        ' Starts 01/09/2015 with no end.
        combo.Items.Add("PA52000004|Estorno em razão de transferência de crédito de Cheque Moradia|01092015|")
        ' Starts 01/09/2015 with no end.
        combo.Items.Add("PA52000005|Estorno para liquidação de Crédito Tributário - Compensação de Cheque Moradia|01092015|")

        ' Starts 01/01/2011 with no end.
        combo.Items.Add("PA53000999|Estorno de Crédito; Apuração em Separado 1|01012011|")
        ' Starts 01/01/2011 with no end.
        combo.Items.Add("PA54000999|Estorno de Crédito; Apuração em Separado 2|01012011|")
        ' Starts 01/01/2011 with no end.
        combo.Items.Add("PA55000999|Estorno de Crédito; Apuração em Separado 3|01012011|")

        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA60000999|Outras Deduções|01012009|30062022")

        ' Starts 01/04/2009 with no end.
        combo.Items.Add("PA70000001|ICMS Estoque|01042009|")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA70000008|Antecipação Especial do Imposto (Art. 114-E, Anexo I, RICMS)|01012009|")
        ' Runs 01/01/2009 to 01/01/2022.
        combo.Items.Add("PA70000009|Antecipação de Imposto - Glosa de Crédito (Art. 114-J, Anexo I do RICMS)|01012009|01012022")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA70000010|Antecipação de Imposto (Art. 107, Anexo I, RICMS - Produtos do Apêndice I - exceto as consideradas cesta básica)|01052022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA70000011|Antecipação de Imposto Cesta Básica (Art 113, Anexo I, RICMS-PA)|01052022|")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA70000012|Antecipação de Produtos Farmacêuticos (Art 708, § 2º, RICMS e § 1º, Art. 709) - Lista Negativa|01012009|30062022")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA70000013|Antecipação de Produtos Farmacêuticos(Art 708, § 2º, RICMS e § 1º, Art. 709) - Lista Positiva|01012009|30062022")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA70000014|Antecipação de Produtos Farmacêuticos(Art 708, § 2º, RICMS e § 1º, Art. 709) - Lista Neutra|01012009|30062022")
        ' Starts 01/01/2009 with no end.
        combo.Items.Add("PA70000015|Antecipação de Saídas (Art. 115, Anexo I, RICMS - Produtos do Apêndice II)|01012009|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("PA70000016|ICMS diferencial de alíquota - aquisição de bens do ativo permanente (Art. 22, do RICMS)|01072022|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("PA70000017|ICMS diferencial de alíquota - aquisição de material de uso e consumo (Art. 22, do RICMS)|01072022|")
        ' Starts 01/05/2022 with no end.
        combo.Items.Add("PA70000018|Antecipação de Produtos Farmaceutico (Art. 708, § 2º, RICMS e § 1º, Art. 709)|01052022|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("PA70000019|Débito Especial - Antecipações de ICMS nas operações de saída (Art. 108)|01072022|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("PA70000020|Débito Especial - ICMS Importação|01072022|")

        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA70000998|Outras Antecipações|01012009|30062022")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA70000999|Outros Débitos Especiais|01012009|30062022")
        ' Starts 02/07/2022 with no end.
        combo.Items.Add("PA70001001|Diferença de Alíquota - Prestação de Serviços (Art. 22, do RICMS)|02072022|")
        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA70001002|Diferença de Alíquota - Prestação de Serviços de Comunicação (Art. 22, Parágrafo Único, do RICMS)|01012009|30062022")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("PA70001003|Débito Especial - Antecipação de ICMS na prestação de serviço de transporte(Art. 108)|01072022|")

        ' Starts 02/07/2022 with no end.
        combo.Items.Add("PA70002001|Diferença de Alíquota - Prestação de Serviços de Comunicação (Art. 22, do RICMS)|02072022|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("PA70003001|Débito Especial - Energia Elétrica CCEE|01072022|")

        ' Starts 02/07/2022 with no end.
        combo.Items.Add("PA71000001|Diferença de Alíquota - Substituição Tributária (Art. 22, do RICMS)|02072022|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("PA71000002|Débito Especial - Substituição Tributária EC 87/15|01072022|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("PA71000003|Débito Especial - ICMS Importação - ST|01072022|")

        ' Runs 01/01/2009 to 30/06/2022.
        combo.Items.Add("PA71000999|Outros Débitos Especiais ST|01012009|30062022")
        ' Starts 02/07/2022 with no end.
        combo.Items.Add("PA71001001|Diferença de Alíquota - Prestação de Serviço de Transporte - Substituição Tributária (Art. 22, do RICMS)|02072022|")
        ' Starts 01/07/2022 with no end.
        combo.Items.Add("PA71001002|Débito Especial - Prestação de Serviço de Transporte - Substituição Tributária|01072022|")
        ' PA70000021 is added after the PA71 codes, so the PA list is not in code order.
        combo.Items.Add("PA70000021|Débito Especial - Antecipação AEHC (Art. 679-A, RICMS)|01072022|")

    ElseIf UF = "PI" Then

        ' PI codes are 8 characters, like the BA codes ("PI050003"), so they end at the "|" and
        ' not at a fixed width of 10.
        combo.Items.Add("PI050003|Débito Especial de Diferencial de Alíquota - Imobilizado|01012018|")
        ' Starts 01/01/2018 with no end. The "–" here is an en dash, where PI050003 uses "-".
        combo.Items.Add("PI050004|Débito Especial de Diferencial de Alíquota – Uso ou Consumo|01012018|")


    End If

End Sub

End Class
