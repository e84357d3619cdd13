Option Explicit On
Option Strict On
Imports System.Text

Namespace Data
    ''' <summary>
    ''' A generic ConnectionHandler to obtain information about connection data stored 
    ''' in connection strings. Methods are exposed to decern information
    ''' that is passed via the database handler for connecting with the database.
    ''' 
    ''' This is a write-once abstract class, where functions are typically overridden
    ''' in the implementation class. If the class is to be implemented manually, then
    ''' the overridable functions will need to be implemented
    ''' </summary>
    ''' <remarks>An abstract class for the purpose of creating connection strings at runtime for use
    ''' with database handlers.
    ''' 
    ''' </remarks>
    Public MustInherit Class ConnectionString
        ''' <summary>
        ''' Keys in this table are the mapped names from GetParseSynonyms, not the spellings found
        ''' in the connection string.
        ''' </summary>
        Private _parsetable As Hashtable
        Public MustOverride Function ValidateParse() As Boolean

        Public MustOverride Sub CheckSetNetwork()
        ''' <summary>
        ''' ALL CASES TO LOWER Case KEYNAMES Must SHOW UP FIRST!!!
        ''' Normalizes the connection string parser for a specific Database, as typically
        ''' only lower case keys are considered during the parse, and we don't want to 
        ''' get into case sensitivity.
        '''
        ''' Use this to derive useful information from a connection string/parsed hashtable,
        ''' instead of writing keys manually. It's strongly typed, realtively fast lookup. 
        ''' </summary>
        ''' <returns>String mapping for the specific key strings possible</returns>
        Public MustOverride Function GetParseSynonyms() As Hashtable
        ''' <summary>
        ''' Empty constructor for a typical Connectionstring 
        ''' </summary>
        Public Sub New()
            _parsetable = New Hashtable()
        End Sub

        ''' <summary>
        ''' Construct a connection string object based on the passed in connection string, and parse the result for use
        ''' with returning generic connection information from the string at runtime
        ''' </summary>
        ''' <param name="ConnString">The connection string to parse</param>
        Public Sub New(ByVal ConnString As String)
            ' Parse calls the overridable GetParseSynonyms here, before the derived class's
            ' constructor body has run. An override must therefore not depend on instance fields
            ' that the derived constructor sets. The Boolean result is ignored, so a failed parse
            ' leaves a partly filled table.
            Parse(ConnString)
        End Sub

        ''' <summary>
        ''' The parsed hashtable containing the parsed key/value pairs from the connection string
        ''' </summary>
        ''' <value>hashtable object</value>
        ''' <returns>a hashtable containing the connectionstring key/value pair mapping</returns>
        Public ReadOnly Property ParsedValues() As Hashtable
            Get
                Return _parsetable
            End Get
        End Property

        ''' <summary>
        ''' Parse the established connectionstring into key/value pairs to be used for
        ''' connections of a generic nature
        ''' </summary>
        ''' <returns>success boolean; true / false</returns>
        ''' <remarks>
        ''' Each Datahandler plug-in will have their own proprietary connectionstring
        ''' format. If you are to manually specify a connectionstring, you will
        ''' need to understand how to create a connectionstring with the database plug-in
        ''' that you are using.
        ''' </remarks>
        Public Function Parse(ByVal ConnectionString As String) As Boolean
            Try
                ' Values cannot contain ';'. An empty segment, such as the one after a trailing
                ' ';', has no '=' and is skipped below.
                Dim s As String() = Split(ConnectionString, ";")
                Dim i As String
                Dim result() As String
                ' Clearing keeps the same Hashtable instance, so a reference taken earlier from
                ' ParsedValues sees the re-parsed values.
                If Not (_parsetable Is Nothing) Then _parsetable.Clear() Else _parsetable = New Hashtable()

                For Each i In s
                    ' The limit of 2 keeps any further '=' inside the value, so "password=a=b"
                    ' stores "a=b" under the mapped key.
                    result = i.Split(New String() {"="}, 2, StringSplitOptions.None)
                    If result.Length > 1 Then
                        ' Pairs with an empty key or an empty value are dropped. Nothing is
                        ' trimmed, so " server" is a different key from "server".
                        If Not (result(0) = "") And Not (result(1) = "") Then
                            ' KeywordLookup returns Nothing for a key missing from the synonym
                            ' table, and Hashtable rejects a Nothing key. Such a pair is skipped
                            ' and the pairs after it are still read.
                            If KeywordLookup(result(0).ToLower()) Is Nothing Then
                                Continue For
                            End If
                            If Not (_parsetable.Contains(KeywordLookup(result(0).ToLower()))) Then
                                _parsetable.Add(KeywordLookup(result(0).ToLower()), result(1))
                            Else
                                ' With a repeated key, the last occurrence wins. Two spellings
                                ' that map to the same synonym also overwrite each other.
                                _parsetable(KeywordLookup(result(0).ToLower())) = result(1)
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        Private Function KeywordLookup(ByVal keyname As String) As String
            Dim Synonyms As Hashtable
            Dim strKey As String = ""
            Try
                ' The synonym table is requested again for every lookup, which is three times per
                ' stored pair.
                Synonyms = Me.GetParseSynonyms
                strKey = CType(Synonyms(keyname), String)
            Catch ex As Exception
            End Try
            Return strKey
        End Function

        ''' <summary>
        ''' Check the parsetable for the key name.
        ''' 
        ''' Returns the coverted value if exists
        ''' or the default value if it doesn't exist,
        ''' or there is an error in conversion
        ''' </summary>
        ''' <param name="keyname"></param>
        ''' <param name="defaultvalue"></param>
        ''' <returns></returns>
        ''' <remarks>Gets a Boolean value from the parsetable based on the keyname specified.
        ''' The default value will be returned if the key is invalid, or if the value of the
        ''' keyname indexer of the parsetable in not capable of being coerced into its 
        ''' Boolean value.</remarks>
        Public Function CheckConvertToBoolean( _
                        ByVal keyname As String, _
                        ByVal defaultvalue As Boolean) As Boolean

            ' The Hashtable indexer returns Nothing for a missing key, so reading the value before
            ' the ContainsKey test does not throw.
            Dim _value As Object = _parsetable(keyname)

            If Not _parsetable.ContainsKey(keyname) OrElse _value Is Nothing Then
                Return defaultvalue
            Else
                ' Parse and SetValue only ever store Strings. The non-String branch is reached
                ' only through values added directly to ParsedValues.
                If TypeOf _value Is String Then
                    Dim sv As String = CType(_value, String).Trim
                    If CompareInsensitiveInvariant(sv, "true") OrElse CompareInsensitiveInvariant(sv, "yes") _
                        OrElse CompareInsensitiveInvariant(sv, "false") OrElse CompareInsensitiveInvariant(sv, "no") Then
                        Return CheckConvertToBooleanInternal(keyname, CType(_value, String))
                    End If
                    Return defaultvalue
                Else
                    Return CType(_value, Boolean)
                End If
            End If

        End Function

        ''' <summary>
        ''' Check the value for a boolean representation. This evaluates non-english as well
        ''' boolean representations for specific languages it has compiled in. Otherwise,
        ''' it returns false by default
        ''' </summary>
        ''' <param name="keyname"></param>
        ''' <param name="svalue"></param>
        ''' <returns></returns>
        Public Function CheckConvertToBooleanInternal( _
                        ByVal keyname As String, _
                        ByVal svalue As String) As Boolean

            'default case codeblock
            If CompareInsensitiveInvariant(svalue, "true") OrElse CompareInsensitiveInvariant(svalue, "yes") Then
                Return True
            ElseIf Not CompareInsensitiveInvariant(svalue, "false") AndAlso Not CompareInsensitiveInvariant(svalue, "no") Then
                Dim res As String = svalue.Trim

                If CompareInsensitiveInvariant(res, "true") OrElse CompareInsensitiveInvariant(res, "yes") Then
                    Return True
                ElseIf Not CompareInsensitiveInvariant(res, "false") AndAlso Not CompareInsensitiveInvariant(res, "no") Then
                    Return False
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' Check/Convert any possible numeric value identified for the specified keyname into an Int32
        ''' </summary>
        ''' <param name="keyname">The name of the key to check if exists, and get the value of</param>
        ''' <param name="defaultvalue">The value to be returned if the keyname does not exist in the hashtable, has a Null value, or cannot be converted</param>
        ''' <returns>An Int32 value result indicated</returns>
        ''' <remarks>
        ''' Only a preset number of keyvalues can be used for defining a dabase 
        ''' type. This allows values to be coerced into true values from their 
        ''' sting counterparts
        ''' </remarks>
        Public Function CheckConvertToInt32(ByVal keyname As String, ByVal defaultvalue As Int32) As Int32

            Dim res As Int32
            Dim _value As Object = _parsetable(keyname)

            If Not _parsetable.ContainsKey(keyname) OrElse _value Is Nothing Then
                res = defaultvalue
            Else
                If TypeOf _value Is String Then
                    Try
                        ' Non-numeric or out-of-range text, such as "99999999999", falls back to
                        ' defaultvalue. Surrounding whitespace is accepted.
                        res = Convert.ToInt32(CType(_value, String))
                    Catch ex As Exception
                        res = defaultvalue
                    End Try
                Else
                    res = CType(_value, Integer)
                End If
            End If

            Return res

        End Function

        ''' <summary>
        ''' Get the value for the specified key. If the default value is there, returns the value, otherwise returns default value
        ''' </summary>
        ''' <param name="keyname">A string containing the key to retrieve the value for</param>
        ''' <param name="defaultValue">The default value to be returned if the key does not exist in the connectionstring</param>
        ''' <returns>The connectionstring value for the specified key. If it doesn't exist, returns the default value</returns>
        Public Function CheckConvertToString(ByVal keyname As String, ByVal defaultValue As String) As String
            Dim res As String = Nothing
            If _parsetable.ContainsKey(keyname) Then
                res = CType(_parsetable(keyname), String)
            End If

            ' A missing key or a Nothing value gives defaultValue. An empty string would be
            ' returned as it is.
            If res Is Nothing Then
                Return defaultValue
            End If

            Return res

        End Function

        ''' <summary>
        ''' Compares the passed string constant with the specified string value
        ''' </summary>
        ''' <param name="strvalue"></param>
        ''' <param name="strconst"></param>
        ''' <returns></returns>
        ''' <remarks>Invariant culture is used. Case in insensitive comparison is called.</remarks>
        Public Function CompareInsensitiveInvariant(ByVal strvalue As String, ByVal strconst As String) As Boolean
            ' Compare returns 0 only for equal strings, so two Nothing values also count as equal.
            Return System.Globalization.CultureInfo.InvariantCulture.CompareInfo.Compare(strvalue, strconst, System.Globalization.CompareOptions.IgnoreCase) = 0
        End Function

        ''' <summary>
        ''' Force set a specified value in the hashtable of a named key, and execute the parse to ensure all is good.
        ''' </summary>
        ''' <param name="Key">The Key to set the value for</param>
        ''' <param name="Value">The value to be set for the specified keyname</param>
        ''' <remarks>
        ''' As the parsing function expects particular connectionstring keys, this function can be called to forcibly
        ''' correct, change, set or override any setting. Once set, it executes the full validation check.
        ''' </remarks>
        Public Sub SetValue(ByVal Key As String, ByVal Value As String)
            ' Key is stored exactly as given, with no lower-casing or synonym mapping. It must
            ' already be the mapped name, or it becomes a separate entry. The result of
            ' ValidateParse is ignored.
            If Me._parsetable.Contains(Key) Then
                Me._parsetable.Item(Key) = Value
            Else
                Me._parsetable.Add(Key, Value)
            End If
            Me.ValidateParse()

        End Sub
#Region " Return Connection String "
        ''' <summary>
        ''' Builds the connectionstring based on the parsed values, skipping keys with empty values.
        ''' </summary>
        ''' <returns></returns>
        Public Overloads Overrides Function ToString() As String

            Dim str As New StringBuilder
            Dim obj As Object
            For Each obj In Me._parsetable.Keys
                ' Hashtable key order is unspecified, so the rebuilt string may list pairs in a
                ' different order than the input. Every pair ends with ';'. For example, server=x
                ' plus database="" gives "server=x;".
                If Not CType(Me._parsetable.Item(obj), String) = "" Then str.Append(CType(obj, String) & "=" & CType(Me._parsetable.Item(obj), String) & ";")
            Next
            Return str.ToString

        End Function

#End Region

    End Class
End Namespace
