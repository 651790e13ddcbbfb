Imports System.IO


Namespace JalbeTec
Module modMain

#Region "PUBLIC STRUCTURES"
    ''' <summary>
    ''' The constructor builds the file path and the empty tables but reads nothing; LoadCfg must be
    ''' called to get stored values.
    ''' </summary>
    Public clOpt As New Configurations
#End Region


#Region "CONFIG CLASS"


    ''' <summary>
    ''' Gestione configurazioni
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Configurations

        ''' <summary> Nome tabella con impostazioni di configurazione dell'applicativo </summary>
        Const TabCONFIG = "Configurations"
        Const TabPREFERENCE = "Preferences"
        Const TabFAVORITE = "Favorites"


        Public dsConfig As New DataSet            ' Dataset impostazioni di configurazione
        ''' <summary>
        ''' Set by SetFileCFG to the executable folder plus ProductName and ".cfg", e.g.
        ''' C:\Apps\Viewer.exe with product Viewer gives C:\Apps\Viewer.cfg.
        ''' </summary>
        Public strFileCFG As String = ""                 ' File di configurazione impostazioni


        ''' <summary>
        ''' Nuovo oggetto configurazioni
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

            ' Creazione dti file di configurazione
            SetFileCFG()

            ' Creazione struttura configurazione
            SetDefaultDSConfig()

        End Sub

#Region "LOAD/SAVE FILE CFG E DEFAULT DS CFG"

        ''' <summary>
        ''' Carica il nome del file dei parametri di configurazione
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetFileCFG()

            ' Nome file di configurazione parametri
            Me.strFileCFG = Path.GetDirectoryName(Application.ExecutablePath) & "\" & Application.ProductName & ".cfg"

        End Sub


#End Region

#Region "CONFIG VALUES"

        ''' <summary>
        ''' Ritorna o imposta valore del parametro di configurazione
        ''' </summary>
        ''' <param name="strTable">Nome della Configurazione:&lt;Configurations, Preferences, Favorites&gt;</param>
        ''' <param name="strProperty">Nome del parametro</param>
        ''' <returns>Stringa contenente il valore del parametro, vuoto se non presente</returns>
        ''' <remarks></remarks>
        Default Public Property CFGValues(ByVal strTable As String, ByVal strProperty As String) As String
            Get

                Dim strWhere As String

                ' strTable must be one of the three table names; an unknown name yields Nothing
                ' and the Select below throws.
                Dim dtConfig As DataTable = Me.dsConfig.Tables().Item(strTable)

                ' Quoting doubles apostrophes, so O'Neil becomes 'O''Neil' and the filter still
                ' parses. Column names in the filter and in Item ignore case, so "option" and
                ' "value" resolve.
                strWhere = "option=" & CStrSql(strProperty)

                If dtConfig.Select(strWhere).Length > 0 Then
                    ' Only the first matching row is read.
                    Return dtConfig.Select(strWhere)(0).Item("value").ToString
                Else
                    ' An absent option reads as empty, the same as one stored empty.
                    Return ""
                End If

            End Get

            Set(ByVal value As String)

                Dim dtConfig As DataTable
                Dim strWhere As String = ""

                ' Ritorna il Table dei parametri specificato
                dtConfig = Me.dsConfig.Tables().Item(strTable)

                ' Seleziona la stringa da aggiornare
                strWhere = "option=" & CStrSql(strProperty)

                ' Rows.Add fills columns in creation order, so Option must stay before Value in
                ' SetDefaultDSConfig.
                If dtConfig.Select(strWhere).Length > 0 Then
                    ' Aggiorna l'informazione
                    dtConfig.Select(strWhere)(0).Item("value") = value
                Else
                    ' Aggiunge il parametro
                    dtConfig.Rows.Add(strProperty, value)
                End If

            End Set
        End Property

        Public Property ConfigValues(ByVal strProperty As String) As String
            Get
                Return CFGValues(TabCONFIG, strProperty)
            End Get

            Set(ByVal value As String)
                CFGValues(TabCONFIG, strProperty) = value
            End Set
        End Property

        Public Property PrefValues(ByVal strProperty As String) As String
            Get
                Return CFGValues(TabPREFERENCE, strProperty)
            End Get

            Set(ByVal value As String)
                CFGValues(TabPREFERENCE, strProperty) = value
            End Set
        End Property


#End Region


#Region "LOAD/SAVE CONFIG"

        ''' <summary>
        ''' Carica le impostazioni di configurazione
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub LoadCfg()

            Dim TmpDS As DataSet
            Dim TmpDT As DataTable
            Dim TmpDR As DataRow

            ' Clone copies the three-table schema without rows.
            TmpDS = Me.dsConfig.Clone

            ' Without a file the current values stay and nothing is thrown.
            If File.Exists(Me.strFileCFG) Then

                ' Carice file di impostazione
                TmpDS.ReadXml(Me.strFileCFG)

                ' Legge i parametri
                For Each TmpDT In TmpDS.Tables
                    For Each TmpDR In TmpDT.Rows
                        ' Going through CFGValues overwrites only options present in the file and
                        ' keeps the rest. A missing field reads as empty, since DBNull converts to
                        ' an empty string.
                        Me.CFGValues(TmpDT.TableName, TmpDR.Item("Option").ToString) = TmpDR.Item("value").ToString
                    Next
                Next

            End If

        End Sub

        ''' <summary>
        ''' Definisce i parametri di configurazione di defaul
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetDefaultDSConfig()

            With Me.dsConfig
                ' This name becomes the root element of the written XML.
                .DataSetName = Application.ProductName

                ' Adding a table name that already exists throws, so this runs once per dataset.
                .Tables.Add(TabCONFIG)
                .Tables(TabCONFIG).Columns.Add("Option", GetType(System.String))
                .Tables(TabCONFIG).Columns.Add("Value", GetType(System.String))

                .Tables.Add(TabPREFERENCE)
                .Tables(TabPREFERENCE).Columns.Add("Option", GetType(System.String))
                .Tables(TabPREFERENCE).Columns.Add("Value", GetType(System.String))

                .Tables.Add(TabFAVORITE)
                .Tables(TabFAVORITE).Columns.Add("Option", GetType(System.String))
                .Tables(TabFAVORITE).Columns.Add("Value", GetType(System.String))


            End With


        End Sub

        ''' <summary>
        ''' Salva impostazioni di configurazione
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub WriteCfg()
            ' Only data is written; LoadCfg takes the schema from code, not from the file. The
            ' folder must be writable.
            Me.dsConfig.WriteXml(Me.strFileCFG, XmlWriteMode.IgnoreSchema)
        End Sub


#End Region

    End Class
#End Region

    ''' <summary>
    ''' Convert String to quoted SQL String
    ''' </summary>
    ''' <param name="strText">strText</param>
    ''' <returns>strText converted and quoted</returns>
    ''' <remarks></remarks>
    Function CStrSql(ByVal strText As Object) As String
        Return "'" + ConvStrSql(strText) + "'"
    End Function

    ''' <summary>
    ''' Convert String to SQL String
    ''' </summary>
    ''' <param name="strText">strText</param>
    ''' <returns>strText converted, empty for Nothing or NULL</returns>
    ''' <remarks></remarks>
    Function ConvStrSql(ByVal strText As Object) As String

        ' Controllo parametro
        If strText Is Nothing Then
            ' Nothing and DBNull both become empty, so CStrSql returns '' for them.
            Return ""
        ElseIf IsDBNull(strText) Then
            Return ""
        Else
            Return Replace(strText.ToString, "'", "''")
        End If

    End Function

    ''' <summary>
    ''' Trasforma un valore Boolean nel formato stringa &lt;NO,YES&gt;
    ''' </summary>
    ''' <param name="bValue">Valore da trasfomare</param>
    ''' <returns>Stringa &lt;NO,YES&gt;</returns>
    ''' <remarks></remarks>
    Public Function CBooleanToString(ByVal bValue As Boolean) As String
        ' Both results are recognised by CStringToBoolean, so values round-trip.
        If bValue Then
            Return "YES"
        Else
            Return "NO"
        End If
    End Function

    ''' <summary>
    ''' Trasforma la stringa (YES, TRUE, S, Y, SI, ..) in valore boolean
    ''' </summary>
    ''' <param name="strValue">Stringa da convertire</param>
    ''' <returns>TRUE se la stringa è reperibile tra i valori true, FALSE negli altri casi</returns>
    ''' <remarks></remarks>
    Public Function CStringToBoolean(ByVal strValue As String) As Boolean
        ' strValue must not be Nothing. Matching ignores case; anything else, including "1" or
        ' empty, gives False.
        If strValue.ToUpper = "YES" Or strValue.ToUpper = "Y" Or strValue.ToUpper = "S" Or strValue.ToUpper = "SI" Or strValue.ToUpper = "TRUE" Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
End Namespace
