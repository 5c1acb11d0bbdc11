''' <summary>
''' Holds the program's shared lookup data in module-level arrays. Fixed caption and unit-name
''' tables are set where they are declared. Two record tables, for diabetes drugs and drug classes,
''' plus a table of lab-test conversion factors, keep their default values until
''' RiempiArrFarmaciDiabete and RiempiConversioneEsami fill them. The three Structures define the
''' record layouts those routines write into. Each drug record points to its class through IdClasse,
''' which is also that class's index in arClassiDiabete, and callers must run the matching fill
''' routine before reading a record table.
''' </summary>
Module basDati

    'Dati costanti
    Public NameBtnSintDiabete() As String = {"Prediabete", "Glicata > 1,5%" & vbNewLine & "del target", "Glicata > 10%" & vbNewLine & "Glicemia > 300 mg/dl", "Scompenso glicometabolico" & vbNewLine & "Sintomo specifici diabete", "Chetoacidosi" & vbNewLine & "S.iperosmolare non chetoac.", "Gravidanza"}
    ''' <summary>
    ''' Each vbNewLine splits one entry into two display lines, so these arrays count captions
    ''' rather than lines: this one has three entries although it shows four phrases.
    ''' </summary>
    Public NameBtnRischioCV() As String = {"BMI elevato", "Cardiopatia aterosclerotica", "Scompenso cardiaco " & vbNewLine & "Nefroptia cronica"}
    Public NameBtnAnziano() As String = {"Anziano" & vbNewLine & "No rischio CV"}


    'Dati variabili 
    Public arFarmaciDiabete(19) As FarmaciDiabete
    ''' <summary>
    ''' Seven slots, 0 to 6; slot k holds the class whose IdClasse is k, which is how a drug's
    ''' IdClasse reaches its class record.
    ''' </summary>
    Public arClassiDiabete(6) As ClassiDiabete

    ''' <summary>
    ''' Four values; arAssocia3Farmaco below has the same number of rows.
    ''' </summary>
    Public arAssocia2Farmaco() As Integer = {1, 2, 3, 4}
    ''' <summary>
    ''' Four rows of five columns; -1 is not a valid array index, so code that indexes with these
    ''' entries has to handle it first.
    ''' </summary>
    Public arAssocia3Farmaco(,) As Integer = {{3, 2, -1, 6, 5}, {3, 1, 4, 6, 5}, {4, 1, 2, 6, 5}, {3, 2, -1, 6, 5}}

    Public EffettiCollaterali() As String = {"Ipoglicemia", "Aumento di peso", "Pancreatite", "Fratture ossee", "Scompenso cardiaco",
                                   "Disturbi gastrointestinali", "Acidosi lattica", "Chetoacidosi", "Scompenso cardiaco (per saxagliptin e alogliptin)",
                                   "Fratture ossee (per canagliflozin)"}

    ''' <summary>
    ''' Eight category labels in the same order as the rows of NomiMisure, e.g. entry 7, Pressione,
    ''' matches row 7, which lists pressure units.
    ''' </summary>
    Public arConversioneMisure() As String = {"Lunghezze (metri)", "Lunghezze (Km)", "Volumi (misure cubiche)", "Volumi (mis.specifiche)", "Pesi", "Pesi metalli preziosi",
                                    "Superfici", "Pressione"}

    ''' <summary>
    ''' An 8 by 6 array: VB requires every row of a 2-D initializer to have the same length, so each
    ''' category needs exactly six names. A new category needs both a row here and a label in
    ''' arConversioneMisure to keep the indices aligned.
    ''' </summary>
    Public NomiMisure(,) As String = {{"metro (m)", "yarda - yard (yd)", "centimetro (cm)", "piede - foot (ft)", "millimetro (mm)", "pollice - inch (in)"},
                           {"Km", "miglio marino internaz.", "Km", "miglio (statute mile)", "metro", "yarda (yard) (yd)"},
                           {"metro cubico", "yarda cubica (cubic yard)", "litro = dm cubico", "piede cub. (cubic foot)", "millilitro (ml)= cm cubico", "pollice cub. (cubic inch)"},
                           {"bushel (staio) US", "bushel imperiale GB", "gallone Winchester US", "gallone imperiale GB", "litro", "pinta GB = 1/2 quarto GB"},
                           {"Kilogrammo (Kg)", "stone avoirdupois", "Kilogrammo (Kg)", "libbra av. (pound) (Lb)", "grammo (g)", "oncia avoirdupois (oz)"},
                           {"Kilogrammo (Kg)", "stone troy", "grammo (g)", "oncia troy (oz)", "grammo (g)", "pennyweights (dwt)"},
                           {"Km quadr. = 100 ettari", "miglio quadr. (square mile)", "metro quadr. = centiara", "yarda quadr. (square yard)", "centimetro quadr.", "piede quadr. (square foot)"},
                           {"Millibar (mbar)", "Atmosfera (atm)", "Pascal (Pa) = 1 Nw/m2", "torr (mmHg)", "mm Acqua", "Atmosfera tecnica (ata)"}
    }

    ''' <summary>
    ''' Eight slots, indices 0 to 7, holding default values until RiempiConversioneEsami runs.
    ''' </summary>
    Public arConversioneEsami(7) As ConversioneEsami


    ''' <summary>
    ''' Writes every field of all 20 drug records and all 7 class records in place; indexing a
    ''' Structure array yields the element itself, not a copy, so each assignment lands in the
    ''' array. Drugs are grouped by class with IdClasse never decreasing down the list, and
    ''' vbClFarmaci relies on that order to indent consecutive drugs of the same class. Running it
    ''' again rewrites the same values.
    ''' </summary>
    Public Sub RiempiArrFarmaciDiabete()
        ' IdFarmaco equals the array index in every record, so index and id are interchangeable.
        arFarmaciDiabete(0).IdFarmaco = 0
        arFarmaciDiabete(0).IdClasse = 0
        arFarmaciDiabete(0).Farmaco = "Metformina"
        ' ClRidotta and ClProibita are thresholds that vbClFarmaci compares with five times its
        ' slider value. At or below ClProibita the drug is red, otherwise at or below ClRidotta it
        ' is yellow-green, otherwise dark green. Here a value of 30 gives red, 60 gives
        ' yellow-green and 65 gives dark green. Every record keeps ClProibita no greater than
        ' ClRidotta.
        arFarmaciDiabete(0).ClRidotta = 60
        arFarmaciDiabete(0).ClProibita = 30
        arFarmaciDiabete(0).Patologie = 0
        arFarmaciDiabete(0).PatologieNO = 0
        arFarmaciDiabete(0).F2Scelta = 0
        arFarmaciDiabete(0).Commerciale = "Generico, Glucophage, Metfonorm, Metforal, Slowmet, Zuglimet, Associazioni *"

        arFarmaciDiabete(1).IdFarmaco = 1
        arFarmaciDiabete(1).IdClasse = 1
        arFarmaciDiabete(1).Farmaco = "Alogliptin"
        arFarmaciDiabete(1).ClRidotta = 50
        ' A threshold of 0 is reached only when the compared value is 0 or less, so Alogliptin
        ' turns red only at that end of the scale.
        arFarmaciDiabete(1).ClProibita = 0
        arFarmaciDiabete(1).Patologie = 0
        arFarmaciDiabete(1).PatologieNO = 0
        arFarmaciDiabete(1).F2Scelta = 0
        arFarmaciDiabete(1).Commerciale = "Vipidia, Incresync *, Vipdomet *"

        arFarmaciDiabete(2).IdFarmaco = 2
        arFarmaciDiabete(2).IdClasse = 1
        arFarmaciDiabete(2).Farmaco = "Linagliptin"
        ' With both thresholds at 0, Linagliptin stays dark green for any value above 0.
        arFarmaciDiabete(2).ClRidotta = 0
        arFarmaciDiabete(2).ClProibita = 0
        arFarmaciDiabete(2).Patologie = 0
        arFarmaciDiabete(2).PatologieNO = 0
        arFarmaciDiabete(2).F2Scelta = 0
        arFarmaciDiabete(2).Commerciale = "Trajenta, Jentadueto *, Glyxambi *"

        arFarmaciDiabete(3).IdFarmaco = 3
        arFarmaciDiabete(3).IdClasse = 1
        arFarmaciDiabete(3).Farmaco = "Saxagliptin"
        arFarmaciDiabete(3).ClRidotta = 50
        arFarmaciDiabete(3).ClProibita = 15
        arFarmaciDiabete(3).Patologie = 0
        arFarmaciDiabete(3).PatologieNO = 4
        arFarmaciDiabete(3).F2Scelta = 0
        arFarmaciDiabete(3).Commerciale = "Onglyza, Komboglyze *, Qtern *"

        arFarmaciDiabete(4).IdFarmaco = 4
        arFarmaciDiabete(4).IdClasse = 1
        arFarmaciDiabete(4).Farmaco = "Sitagliptin"
        arFarmaciDiabete(4).ClRidotta = 50
        arFarmaciDiabete(4).ClProibita = 0
        arFarmaciDiabete(4).Patologie = 0
        arFarmaciDiabete(4).PatologieNO = 0
        arFarmaciDiabete(4).F2Scelta = 4
        arFarmaciDiabete(4).Commerciale = "Januvia, Effecib *, Janumet *, Velmetia *, Steglujan *"

        arFarmaciDiabete(5).IdFarmaco = 5
        arFarmaciDiabete(5).IdClasse = 1
        arFarmaciDiabete(5).Farmaco = "Vildagliptin"
        arFarmaciDiabete(5).ClRidotta = 50
        arFarmaciDiabete(5).ClProibita = 0
        arFarmaciDiabete(5).Patologie = 0
        arFarmaciDiabete(5).PatologieNO = 0
        arFarmaciDiabete(5).F2Scelta = 4
        arFarmaciDiabete(5).Commerciale = "Galvus, Eucreas *"

        arFarmaciDiabete(6).IdFarmaco = 6
        arFarmaciDiabete(6).IdClasse = 2
        arFarmaciDiabete(6).Farmaco = "Pioglitazone"
        ' Equal thresholds leave no yellow-green band: at 10 or below the drug is red, and above
        ' 10 it is dark green.
        arFarmaciDiabete(6).ClRidotta = 10
        arFarmaciDiabete(6).ClProibita = 10
        arFarmaciDiabete(6).Patologie = 0
        arFarmaciDiabete(6).PatologieNO = 4
        arFarmaciDiabete(6).F2Scelta = 0
        arFarmaciDiabete(6).Commerciale = "Generico, Actos, Glustin, Competact *,Incresync *,Tandemact *"

        arFarmaciDiabete(7).IdFarmaco = 7
        arFarmaciDiabete(7).IdClasse = 3
        arFarmaciDiabete(7).Farmaco = "Canaglifozin"
        arFarmaciDiabete(7).ClRidotta = 60
        arFarmaciDiabete(7).ClProibita = 45
        arFarmaciDiabete(7).Patologie = 7
        arFarmaciDiabete(7).PatologieNO = 0
        arFarmaciDiabete(7).F2Scelta = 0
        arFarmaciDiabete(7).Commerciale = "Invokana, Vokanamet *"

        arFarmaciDiabete(8).IdFarmaco = 8
        arFarmaciDiabete(8).IdClasse = 3
        arFarmaciDiabete(8).Farmaco = "Dapaglifozin"
        arFarmaciDiabete(8).ClRidotta = 60
        ' Also equal, at 60: red at 60 or below, dark green above.
        arFarmaciDiabete(8).ClProibita = 60
        arFarmaciDiabete(8).Patologie = 1
        arFarmaciDiabete(8).PatologieNO = 0
        arFarmaciDiabete(8).F2Scelta = 0
        arFarmaciDiabete(8).Commerciale = "Forxiga, Xigduo *, Qtern *"

        arFarmaciDiabete(9).IdFarmaco = 9
        arFarmaciDiabete(9).IdClasse = 3
        arFarmaciDiabete(9).Farmaco = "Empaglifozin"
        arFarmaciDiabete(9).ClRidotta = 60
        arFarmaciDiabete(9).ClProibita = 45
        arFarmaciDiabete(9).Patologie = 7
        arFarmaciDiabete(9).PatologieNO = 0
        arFarmaciDiabete(9).F2Scelta = 0
        arFarmaciDiabete(9).Commerciale = "Jardance, Synjardy *"

        arFarmaciDiabete(10).IdFarmaco = 10
        arFarmaciDiabete(10).IdClasse = 4
        arFarmaciDiabete(10).Farmaco = "Dulaglutide"
        arFarmaciDiabete(10).ClRidotta = 15
        arFarmaciDiabete(10).ClProibita = 15
        arFarmaciDiabete(10).Patologie = 1
        arFarmaciDiabete(10).PatologieNO = 0
        arFarmaciDiabete(10).F2Scelta = 0
        arFarmaciDiabete(10).Commerciale = "Trulicity *"

        arFarmaciDiabete(11).IdFarmaco = 11
        arFarmaciDiabete(11).IdClasse = 4
        arFarmaciDiabete(11).Farmaco = "Exenatide"
        arFarmaciDiabete(11).ClRidotta = 50
        arFarmaciDiabete(11).ClProibita = 30
        arFarmaciDiabete(11).Patologie = 0
        arFarmaciDiabete(11).PatologieNO = 0
        arFarmaciDiabete(11).F2Scelta = 1
        arFarmaciDiabete(11).Commerciale = "Byetta"

        arFarmaciDiabete(12).IdFarmaco = 12
        arFarmaciDiabete(12).IdClasse = 4
        arFarmaciDiabete(12).Farmaco = "Exenatide LAR"
        arFarmaciDiabete(12).ClRidotta = 50
        arFarmaciDiabete(12).ClProibita = 30
        arFarmaciDiabete(12).Patologie = 6
        arFarmaciDiabete(12).PatologieNO = 0
        arFarmaciDiabete(12).F2Scelta = 0
        arFarmaciDiabete(12).Commerciale = "Bydureon"

        arFarmaciDiabete(13).IdFarmaco = 13
        arFarmaciDiabete(13).IdClasse = 4
        arFarmaciDiabete(13).Farmaco = "Liraglutide"
        arFarmaciDiabete(13).ClRidotta = 15
        arFarmaciDiabete(13).ClProibita = 15
        arFarmaciDiabete(13).Patologie = 7
        arFarmaciDiabete(13).PatologieNO = 0
        arFarmaciDiabete(13).F2Scelta = 0
        arFarmaciDiabete(13).Commerciale = "Victoza, Saxenda, Xultophy *"

        arFarmaciDiabete(14).IdFarmaco = 14
        arFarmaciDiabete(14).IdClasse = 4
        arFarmaciDiabete(14).Farmaco = "Lixisenatide"
        arFarmaciDiabete(14).ClRidotta = 30
        arFarmaciDiabete(14).ClProibita = 30
        arFarmaciDiabete(14).Patologie = 0
        arFarmaciDiabete(14).PatologieNO = 0
        arFarmaciDiabete(14).F2Scelta = 1
        arFarmaciDiabete(14).Commerciale = "Lyxumia"

        arFarmaciDiabete(15).IdFarmaco = 15
        arFarmaciDiabete(15).IdClasse = 5
        arFarmaciDiabete(15).Farmaco = "Acarbosio"
        arFarmaciDiabete(15).ClRidotta = 25
        arFarmaciDiabete(15).ClProibita = 25
        arFarmaciDiabete(15).Patologie = 0
        arFarmaciDiabete(15).PatologieNO = 0
        arFarmaciDiabete(15).F2Scelta = 0
        arFarmaciDiabete(15).Commerciale = "Generico, Acarphage, Glucobay"

        arFarmaciDiabete(16).IdFarmaco = 16
        arFarmaciDiabete(16).IdClasse = 6
        arFarmaciDiabete(16).Farmaco = "Glibenclamide"
        ' At 90 this is the highest ClRidotta in the table, so at the form's starting value of 90
        ' (slider 18 × 5) the four class-6 drugs are the only ones shown yellow-green, and none is
        ' red.
        arFarmaciDiabete(16).ClRidotta = 90
        arFarmaciDiabete(16).ClProibita = 30
        arFarmaciDiabete(16).Patologie = 0
        arFarmaciDiabete(16).PatologieNO = 128
        arFarmaciDiabete(16).F2Scelta = 0
        arFarmaciDiabete(16).Commerciale = "Daonil, Gliben, Gliboral, Glibomet *, Suguan M *"

        arFarmaciDiabete(17).IdFarmaco = 17
        arFarmaciDiabete(17).IdClasse = 6
        arFarmaciDiabete(17).Farmaco = "Gliclazide"
        arFarmaciDiabete(17).ClRidotta = 90
        arFarmaciDiabete(17).ClProibita = 30
        arFarmaciDiabete(17).Patologie = 128
        arFarmaciDiabete(17).PatologieNO = 0
        arFarmaciDiabete(17).F2Scelta = 0
        arFarmaciDiabete(17).Commerciale = "Generico, Diabrezide, Diamicron, Dramion, Gleukos"

        arFarmaciDiabete(18).IdFarmaco = 18
        arFarmaciDiabete(18).IdClasse = 6
        arFarmaciDiabete(18).Farmaco = "Glimepiride"
        arFarmaciDiabete(18).ClRidotta = 90
        arFarmaciDiabete(18).ClProibita = 30
        arFarmaciDiabete(18).Patologie = 0
        arFarmaciDiabete(18).PatologieNO = 0
        arFarmaciDiabete(18).F2Scelta = 0
        arFarmaciDiabete(18).Commerciale = "Generico, Amaryl, Diamel, Solosa, Tandemact *"

        arFarmaciDiabete(19).IdFarmaco = 19
        arFarmaciDiabete(19).IdClasse = 6
        arFarmaciDiabete(19).Farmaco = "Repaglinide"
        arFarmaciDiabete(19).ClRidotta = 90
        arFarmaciDiabete(19).ClProibita = 30
        arFarmaciDiabete(19).Patologie = 0
        arFarmaciDiabete(19).PatologieNO = 0
        arFarmaciDiabete(19).F2Scelta = 0
        arFarmaciDiabete(19).Commerciale = "Generico, Novonorm, Theroflan"



        ' Class records follow their index: arClassiDiabete(k).IdClasse = k for every k from 0 to
        ' 6.
        arClassiDiabete(0).IdClasse = 0
        arClassiDiabete(0).Classe = "Metformina"
        arClassiDiabete(0).Patologie = 0
        arClassiDiabete(0).PatologieNO = 0
        arClassiDiabete(0).F2Scelta = 0
        arClassiDiabete(0).EffCollaterali = 96

        arClassiDiabete(1).IdClasse = 1
        ' Class names can contain vbNewLine for two-line display, so code that matches on Classe
        ' must compare the full string, line break included.
        arClassiDiabete(1).Classe = "Dipeptidil-peptidasi IV" & vbNewLine & "inibitori - Gliptine"
        arClassiDiabete(1).Patologie = 8
        arClassiDiabete(1).PatologieNO = 0
        arClassiDiabete(1).F2Scelta = 7
        arClassiDiabete(1).EffCollaterali = 260

        arClassiDiabete(2).IdClasse = 2
        arClassiDiabete(2).Classe = "Glitazoni"
        arClassiDiabete(2).Patologie = 0
        arClassiDiabete(2).PatologieNO = 4
        arClassiDiabete(2).F2Scelta = 2
        arClassiDiabete(2).EffCollaterali = 26

        arClassiDiabete(3).IdClasse = 3
        arClassiDiabete(3).Classe = "SGLT2 inibitori" & vbNewLine & "- Gliflozine"
        arClassiDiabete(3).Patologie = 7
        arClassiDiabete(3).PatologieNO = 0
        arClassiDiabete(3).F2Scelta = 0
        arClassiDiabete(3).EffCollaterali = 640

        arClassiDiabete(4).IdClasse = 4
        arClassiDiabete(4).Classe = "GLP-1 Receptor Agonists"
        arClassiDiabete(4).Patologie = 3
        arClassiDiabete(4).PatologieNO = 0
        arClassiDiabete(4).F2Scelta = 68
        arClassiDiabete(4).EffCollaterali = 32

        arClassiDiabete(5).IdClasse = 5
        arClassiDiabete(5).Classe = "Inibitori della a-glucosidasi"
        arClassiDiabete(5).Patologie = 0
        arClassiDiabete(5).PatologieNO = 0
        arClassiDiabete(5).F2Scelta = 0
        arClassiDiabete(5).EffCollaterali = 32

        arClassiDiabete(6).IdClasse = 6
        arClassiDiabete(6).Classe = "Sulfaniluree e Glinidi"
        arClassiDiabete(6).Patologie = 0
        arClassiDiabete(6).PatologieNO = 0
        arClassiDiabete(6).F2Scelta = 14
        arClassiDiabete(6).EffCollaterali = 19


    End Sub
    ''' <summary>
    ''' Fills all eight test records. Each Inverso is the reciprocal of its Valore to about four
    ''' significant figures, so multiplying by one and then the other returns roughly the starting
    ''' number. For Glicemia, 0.05551 × 18.015 ≈ 1.000: a reading of 100 becomes 5.551 and converts
    ''' back to about 100.0.
    ''' </summary>
    Public Sub RiempiConversioneEsami()
        arConversioneEsami(0).IdEsame = 0
        arConversioneEsami(0).Esame = "Bilirubina"
        ' Valore and Inverso are Single, which keeps roughly seven significant digits, more than
        ' the four or five written here.
        arConversioneEsami(0).Valore = 0.0171
        arConversioneEsami(0).Inverso = 58.479


        arConversioneEsami(1).IdEsame = 1
        arConversioneEsami(1).Esame = "Calcio totale"
        arConversioneEsami(1).Valore = 0.2495
        arConversioneEsami(1).Inverso = 4.008


        arConversioneEsami(2).IdEsame = 2
        arConversioneEsami(2).Esame = "Colesterolo"
        arConversioneEsami(2).Valore = 0.02586
        arConversioneEsami(2).Inverso = 38.67


        arConversioneEsami(3).IdEsame = 3
        arConversioneEsami(3).Esame = "Creatinina"
        arConversioneEsami(3).Valore = 0.0884
        arConversioneEsami(3).Inverso = 11.312


        arConversioneEsami(4).IdEsame = 4
        arConversioneEsami(4).Esame = "Ferro"
        arConversioneEsami(4).Valore = 0.1791
        arConversioneEsami(4).Inverso = 5.5834


        arConversioneEsami(5).IdEsame = 5
        arConversioneEsami(5).Esame = "Glicemia"
        arConversioneEsami(5).Valore = 0.05551
        arConversioneEsami(5).Inverso = 18.015


        arConversioneEsami(6).IdEsame = 6
        arConversioneEsami(6).Esame = "Trigliceridi"
        arConversioneEsami(6).Valore = 0.01129
        arConversioneEsami(6).Inverso = 88.574


        arConversioneEsami(7).IdEsame = 7
        arConversioneEsami(7).Esame = "Uricemia"
        arConversioneEsami(7).Valore = 0.05948
        arConversioneEsami(7).Inverso = 16.812


    End Sub
    ''' <summary>
    ''' Members declared with Dim inside a Structure are Public, which is what lets the fill
    ''' routines and forms set and read them directly. Being a value type, an element copied into a
    ''' local variable and then changed leaves the array untouched.
    ''' </summary>
    Public Structure FarmaciDiabete
        Dim IdFarmaco As Integer
        ''' <summary>
        ''' Must be a valid index of arClassiDiabete, 0 to 6.
        ''' </summary>
        Dim IdClasse As Integer
        Dim Farmaco As String
        ''' <summary>
        ''' Whole-number thresholds; the colour tests use &gt;=, so a value equal to a threshold
        ''' falls into the stricter colour.
        ''' </summary>
        Dim ClRidotta As Integer
        Dim ClProibita As Integer
        Dim Patologie As Integer
        Dim PatologieNO As Integer
        Dim F2Scelta As Integer
        Dim Commerciale As String
    End Structure
    Public Structure ClassiDiabete
        Dim IdClasse As Integer
        Dim Classe As String
        Dim Patologie As Integer
        Dim PatologieNO As Integer
        Dim F2Scelta As Integer
        Dim EffCollaterali As Integer
    End Structure
    Public Structure ConversioneEsami
        Dim IdEsame As Integer
        Dim Esame As String
        ''' <summary>
        ''' Valore converts one way and Inverso the other; keep them reciprocal when editing either.
        ''' </summary>
        Dim Valore As Single
        Dim Inverso As Single
    End Structure
End Module
