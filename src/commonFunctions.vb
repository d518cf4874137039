Imports System.Xml
Imports System.IO

Module commonFunctions

    ' ********************************************************************************
    ' SUMMARY:   Common functions module
    '
    ' PURPOSE:   To encapsulate all common functions that deal with converstions.
    '
    ' PARAMS:    none
    '
    ' INPUTS:    varies
    ' RETURNS    varies
    ' ********************************************************************************


    Public Function an(ByVal invalue As String) As Object

        ' SUMMARY:  accepts string.  If length is 0 return db null
        '           else return value passed in

        If invalue.Trim.Length = 0 Then
            ' A whitespace-only value such as "  " becomes DBNull; any other value is returned
            ' untrimmed.
            an = System.DBNull.Value
        Else
            an = invalue
        End If

    End Function


    Public Function rn(ByVal invalue As Object) As String

        ' SUMMARY:  accepts string.  If invalue is db null return ""
        '           else return invalue passed in

        If Not invalue Is System.DBNull.Value Then
            ' Values that are not strings become text here, so an integer 5 gives "5".
            rn = invalue
        Else
            rn = ""
        End If

    End Function


    Public Function si(ByVal invalue As Object) As Integer

        ' SUMMARY:  accepts object.  If invalue  passed is db null return 0
        '           If length of passed in value is 0 return 0
        '           If value is numeric return value
        '           Otherwise return error
        '
        ' RETURN:   integer -- in it's simplest form

        If invalue Is DBNull.Value Then
            si = 0
        Else
            ' Whitespace-only values count as blank and give 0.
            If invalue.ToString.Trim.Length = 0 Then
                si = 0
            Else
                If IsNumeric(invalue) = True Then
                    ' IsNumeric accepts decimals, which are rounded on assignment to Integer:
                    ' "12.6" gives 13 and "12.5" gives 12 (round half to even). Values outside the
                    ' Integer range overflow.
                    si = invalue
                Else
                    ' Any text that is not numeric raises error 1, never 0.
                    Err.Raise(1, "commonFunctions", "commonFunction.vb: Error converting string to integer.")
                End If
            End If
        End If

    End Function

    Public Function stringToDouble(ByVal invalue As Object) As Double

        ' SUMMARY:  accepts object.  If invalue  passed is db null return 0d
        '           If length of passed in value is 0 return 0d
        '           If value is numeric return value
        '           Otherwise return error
        '
        ' RETURN:   Double -- in it's simplest form

        If invalue Is DBNull.Value Then
            stringToDouble = 0
        Else
            If invalue.ToString.Trim.Length = 0 Then
                stringToDouble = 0
            Else
                If IsNumeric(invalue) = True Then
                    stringToDouble = invalue
                Else
                    Err.Raise(1, "commonFunctions", "commonFunction.vb: Error converting string to double.")
                End If
            End If
        End If

    End Function

    Public Function sd(ByVal invalue As String) As Object

        ' SUMMARY:  accepts string.  If invalue  passed is db null return db null 
        '           If length of passed in value is 0 return dbnull
        '           If value is date return value
        '           Otherwise return error

        If invalue Is DBNull.Value Then
            sd = DBNull.Value
        Else
            If invalue.ToString.Trim.Length = 0 Then
                sd = DBNull.Value
            Else
                If IsDate(invalue) = True Then
                    ' A valid date is returned as the same string, not as a Date, so the database
                    ' does the conversion.
                    sd = invalue
                Else
                    Err.Raise(1, "commonFunctions", "commonFunction.vb: Error converting string to date.")
                End If
            End If
        End If

    End Function

    Public Function datasetToXml(ByVal ds As DataSet) As String

        ' SUMMARY:  Convert a dataset to an xml string

        Try
            Dim stringWriter As System.IO.StringWriter = New System.IO.StringWriter()
            Dim xmlTextWriter As System.Xml.XmlTextWriter = New System.Xml.XmlTextWriter(stringWriter)
            ' WriteSchema embeds the schema, so xmlToDataset and xmlToDataTable can rebuild column
            ' types and table names.
            ds.WriteXml(xmlTextWriter, XmlWriteMode.WriteSchema)
            datasetToXml = stringWriter.ToString()

        Catch
            ' On failure the user sees a message box and the function returns Nothing.
            MsgBox("ERROR: commonFunctions.datasetToXml: " & Err.Description, MsgBoxStyle.Critical)
        End Try

    End Function

    Public Function xmlToDataset(ByVal strXmlData As String) As DataSet

        ' SUMMARY:  Convert an Xml string to a dataset

        Dim objReadXml As StringReader
        Dim ds As DataSet

        Try
            objReadXml = New StringReader(strXmlData)
            ds = New DataSet
            ds.ReadXml(objReadXml)
            xmlToDataset = ds

        Catch
            MsgBox("ERROR: commonFunctions.xmlToDataset: " & Err.Description, MsgBoxStyle.Critical)
        End Try

    End Function

    Public Function xmlToDataTable(ByVal strXmlData As String) As DataTable


        ' SUMMARY:  Convert an Xml string to a datatable

        Dim objReadXml As StringReader
        Dim dt As DataTable

        Try
            objReadXml = New StringReader(strXmlData)
            dt = New DataTable
            ' DataTable.ReadXml needs the XML to carry a schema for a table of this name.
            ' datasetToXml writes the schema, and the query methods name their table "Default".
            dt.TableName = "Default"
            dt.ReadXml(objReadXml)
            xmlToDataTable = dt

        Catch
            MsgBox("ERROR: commonFunctions.xmlToDataTable: " & Err.Description, MsgBoxStyle.Critical)
        End Try

    End Function

End Module
