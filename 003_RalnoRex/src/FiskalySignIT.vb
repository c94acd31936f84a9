' Builds JSON request bodies as nested dictionaries and sends them over HttpWebRequest to a remote
' fiscal-receipt REST API, returning every outcome in a FiskalyResult. A bearer token from
' CreateToken or SetBearerToken is kept on the instance, and SendRequest refuses any authenticated
' call while it is empty. Setup calls chain ids: ExtractId puts the created resource's id in Data,
' and the caller passes it to the next step, from entity to system to records. A receipt needs two
' record posts in order, an intention and then a transaction that references the intention's id;
' EmitReceipt and CancelReceipt wrap that pair. fs_scontrino turns a DataTable of sale rows into
' such a receipt on a second instance and parses the reply into a ReceiptResponse.
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization
' ============================================================
' SERVICE CLASS
' ============================================================
''' <summary>
''' A wrapper over the SIGN IT REST API. Each instance holds its own base URL, credentials and
''' bearer token. HTTP failures are returned in FiskalyResult, not thrown.
''' </summary>
Public Class FiskalySignIT

    ''' <summary>
    ''' The constructor picks one of these two roots. SendRequest prefixes every endpoint path with
    ''' it, and fs_scontrino compares against the sandbox root to build a second instance on the
    ''' same host.
    ''' </summary>
    Private Const BASE_URL_SANDBOX As String = "https://test.api.fiskaly.com"
    Private Const BASE_URL_LIVE As String = "https://live.api.fiskaly.com"
    ''' <summary>
    ''' Sent as the X-Api-Version header on every request built by SendRequest.
    ''' </summary>
    Private Const API_VERSION As String = "2025-08-12"

    Dim fs_setup_apiKey = "YOUR_LIVE_API_KEY"
    Dim fs_setup_apiSecret = "YOUR_LIVE_API_SECRET"

    Dim fs_setup_sand_box_apiKey As String = "YOUR_SANDBOX_API_KEY"
    Dim fs_setup_sand_box_apiSecret As String = "YOUR_SANDBOX_API_SECRET"

    ''' <summary>
    ''' The base URL, key and secret are fixed by the constructor; only the bearer token can change
    ''' after construction.
    ''' </summary>
    Private ReadOnly _baseUrl As String
    Private ReadOnly _apiKey As String
    Private ReadOnly _apiSecret As String
    ''' <summary>
    ''' Stays empty until CreateToken succeeds or SetBearerToken is called. SendRequest treats null
    ''' or empty as missing and fails authenticated calls before anything is sent.
    ''' </summary>
    Private _bearerToken As String = ""
    ''' <summary>
    ''' One serializer per instance, used both to write request bodies and to parse responses; the
    ''' constructor raises its length limit.
    ''' </summary>
    Private ReadOnly _serializer As New JavaScriptSerializer()

    Private fs_client_apiKey As String = String.Empty
    Private fs_client_apiSecret As String = String.Empty
    Private fs_client_systemId As String = String.Empty

    ''' <summary>
    ''' Only the base URL depends on useSandbox; the key and secret are stored the same way in both
    ''' modes, and no network call happens here. Setting ServicePointManager.SecurityProtocol
    ''' affects the whole process, so every later HttpWebRequest in the application uses TLS 1.2
    ''' only.
    ''' </summary>
    Public Sub New(Api_Key As String, Api_Secret As String, Optional useSandbox As Boolean = True)
        ' TLS 1.2
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

        ' useSandbox defaults to True, so a caller must pass False explicitly to reach the live
        ' host.
        If useSandbox = False Then
            ' Live Mode
            _apiKey = Api_Key
            _apiSecret = Api_Secret
            _baseUrl = BASE_URL_LIVE
        Else
            _baseUrl = BASE_URL_SANDBOX

            _apiKey = Api_Key
            _apiSecret = Api_Secret
        End If

        ' Without this, Serialize and Deserialize throw on JSON longer than the serializer's
        ' default limit, which large list responses could exceed.
        _serializer.MaxJsonLength = Integer.MaxValue
    End Sub

    ' ----------------------------------------------------------
    ' AUTENTICAZIONE
    ' ----------------------------------------------------------
    Public Function CreateToken() As FiskalyResult
        ' The key and secret are posted without an Authorization header (requiresAuth False),
        ' because this is the call that obtains the token.
        Dim credentials As New Dictionary(Of String, Object) From {
            {"type", "API_KEY"},
            {"key", _apiKey},
            {"secret", _apiSecret}
        }
        Dim payload As New Dictionary(Of String, Object) From {{"content", credentials}}
        Dim result = SendRequest("POST", "/tokens", payload, requiresAuth:=False)
        If result.Success Then
            Try
                ' The expected shape is content.authentication.bearer. A missing key or a value of
                ' the wrong type throws, and the Catch handles it.
                Dim parsed = _serializer.Deserialize(Of Dictionary(Of String, Object))(result.ResponseBody)
                Dim content = DirectCast(parsed("content"), Dictionary(Of String, Object))
                Dim auth = DirectCast(content("authentication"), Dictionary(Of String, Object))
                ' Storing the token here lets every later authenticated call use it. On any
                ' failure the previous token is left as it was.
                _bearerToken = auth("bearer").ToString()
                result.Data = _bearerToken
            Catch ex As Exception
                ' A 2xx reply without a usable bearer becomes a failure; ResponseBody stays
                ' available for inspection.
                result.Success = False
                result.ErrorMessage = "Impossibile estrarre il bearer: " & result.ResponseBody
            End Try
        End If
        Return result
    End Function

    ''' <summary>
    ''' Lets a caller reuse a token obtained elsewhere instead of calling CreateToken. The value is
    ''' not checked in any way.
    ''' </summary>
    Public Sub SetBearerToken(token As String)
        _bearerToken = token
    End Sub

    ' ====================================================================
    ' GESTIONE "assets" - ASSET GROUP / ASSET UNIT / SUBJECT API_KEY
    ' ====================================================================

    ' ----------------------------------------------------------
    ' STEP 1: Crea un ASSET GROUP
    ' ----------------------------------------------------------
    Public Function CreateAssetGroup(name As String) As FiskalyResult
        ' A group is created without a scope header. Units and subjects are scoped by their
        ' parent's id instead.
        Dim content As New Dictionary(Of String, Object) From {
            {"type", "GROUP"},
            {"name", name}
        }
        Dim payload As New Dictionary(Of String, Object) From {{"content", content}}
        Dim result = SendRequest("POST", "/assets", payload, requiresAuth:=True)
        ' On success Data is the new group id, which CreateAssetUnit takes as groupId.
        ExtractId(result)
        Return result
    End Function

    ' ----------------------------------------------------------
    ' STEP 2: Crea un ASSET UNIT (scoped al group)
    ' ----------------------------------------------------------
    Public Function CreateAssetUnit(name As String, groupId As String) As FiskalyResult
        Dim content As New Dictionary(Of String, Object) From {
            {"type", "UNIT"},
            {"name", name}
        }
        Dim payload As New Dictionary(Of String, Object) From {{"content", content}}
        ' X-Scope-Identifier places the unit under the given group. CreateSubjectApiKey uses the
        ' same header to scope a subject to a unit.
        Dim extra As New Dictionary(Of String, String) From {
            {"X-Scope-Identifier", groupId}
        }
        Dim result = SendRequest("POST", "/assets", payload, requiresAuth:=True, extra:=extra)
        ExtractId(result)
        Return result
    End Function

    ' ----------------------------------------------------------
    ' LISTA ASSETS
    ' ----------------------------------------------------------
    Public Function ListAssets(Optional scopeId As String = "") As FiskalyResult
        ' An empty scopeId (or Nothing, which VB compares equal to "") sends no scope header. A
        ' non-empty one restricts the listing to that scope.
        If scopeId <> "" Then
            Dim extra As New Dictionary(Of String, String) From {
                {"X-Scope-Identifier", scopeId}
            }
            Return SendRequest("GET", "/assets", Nothing, requiresAuth:=True, extra:=extra)
        End If
        Return SendRequest("GET", "/assets", Nothing, requiresAuth:=True)
    End Function

    ' ----------------------------------------------------------
    ' GET ASSET per ID
    ' ----------------------------------------------------------
    Public Function GetAssetById(assetId As String) As FiskalyResult
        ' assetId goes into the path as given, without URL encoding, so it must already be
        ' path-safe.
        Return SendRequest("GET", $"/assets/{assetId}", Nothing, requiresAuth:=True)
    End Function

    ' ----------------------------------------------------------
    ' SUBJECT API_KEY
    ' ----------------------------------------------------------

    Public Function CreateSubjectApiKey(assetUnitId As String, Optional name As String = "api-key") As FiskalyResult
        ' name must not be Nothing, or ToLower throws. The name is lower-cased, spaces become
        ' hyphens, then everything outside a-z, 0-9 and hyphen is removed. Example: "Cassa 1!"
        ' becomes "cassa 1!", then "cassa-1!", then "cassa-1" (7 characters), which is kept.
        name = name.ToLower().Replace(" ", "-")
        name = Regex.Replace(name, "[^a-z0-9\-]", "")
        ' A name shorter than 3 characters after cleanup falls back to the default; for example
        ' "é" strips to empty. A name longer than 30 characters is cut to its first 30.
        If name.Length < 3 Then name = "api-key"
        If name.Length > 30 Then name = name.Substring(0, 30)

        Dim content As New Dictionary(Of String, Object) From {
            {"type", "API_KEY"},
            {"name", name}
        }
        Dim payload As New Dictionary(Of String, Object) From {{"content", content}}
        Dim extra As New Dictionary(Of String, String) From {
            {"X-Scope-Identifier", assetUnitId}
        }
        Dim result = SendRequest("POST", "/subjects", payload, requiresAuth:=True, extra:=extra)

        ' On success Data becomes a string dictionary holding whichever of id, api_key and
        ' api_secret the reply contained. Keys absent from the reply are simply left out.
        If result.Success Then
            Try
                Dim parsed = _serializer.Deserialize(Of Dictionary(Of String, Object))(result.ResponseBody)
                Dim cnt = DirectCast(parsed("content"), Dictionary(Of String, Object))
                Dim info As New Dictionary(Of String, String)
                If cnt.ContainsKey("id") Then info.Add("id", cnt("id").ToString())
                If cnt.ContainsKey("credentials") Then
                    Dim creds = DirectCast(cnt("credentials"), Dictionary(Of String, Object))
                    If creds.ContainsKey("key") Then info.Add("api_key", creds("key").ToString())
                    If creds.ContainsKey("secret") Then info.Add("api_secret", creds("secret").ToString())
                End If
                result.Data = info
            Catch
                ' A body that doesn't parse as content/credentials leaves the raw body in Data
                ' while Success stays True, so callers must check Data's type.
                result.Data = result.ResponseBody
            End Try
        End If
        Return result
    End Function

    ' ====================================================================
    ' GESTIONE "entities" - taxpayer / compny / location
    ' ====================================================================

    Public Function CreateEntityTaxpayer(req As TaxpayerRequest) As FiskalyResult

        ' ----------------------------------------------------------
        ' LINE (address line)
        ' ----------------------------------------------------------
        Dim lineDict As New Dictionary(Of String, Object) From {
            {"type", "STREET_NUMBER"},
            {"street", req.Street},
            {"number", req.StreetNumber}
        }
        ' This address shape is shared with CreateEntityLocation: a street/number line plus postal
        ' code, city and country code.
        Dim addressDict As New Dictionary(Of String, Object) From {
            {"line", lineDict},
            {"code", req.PostalCode},
            {"city", req.City},
            {"country", req.CountryCode}
        }

        ' ----------------------------------------------------------
        ' CREDENTIALS (fiskaly interbational)
        ' ----------------------------------------------------------
        Dim credentialsDict As New Dictionary(Of String, Object) From {
            {"type", "FISCONLINE"},
            {"pin", req.FisconlinePin},
            {"password", req.FisconlinePassword}
        }

        ' Se TaxIdNumber GSTnumber is blank(e.g.UK) reuse CodiceFiscale as fallback for taxpayer
        If req.FisconlineTaxIdNumber <> "" Then
            credentialsDict.Add("tax_id_number", req.FisconlineTaxIdNumber)
        Else
            ' VB's <> treats Nothing as equal to "", so an unset FisconlineTaxIdNumber also takes
            ' this fallback to CodiceFiscale.
            credentialsDict.Add("tax_id_number", req.CodiceFiscale)
        End If

        ' ----------------------------------------------------------
        ' FISCALIZATION
        ' ----------------------------------------------------------
        Dim fiscalizationDict As New Dictionary(Of String, Object) From {
            {"type", "IT"},
            {"tax_id_number", req.CodiceFiscale},
            {"vat_id_number", req.PartitaIva},
            {"credentials", credentialsDict}
        }

        ' ----------------------------------------------------------
        ' CONTENT (entity)
        ' ----------------------------------------------------------

        Dim contentDict As New Dictionary(Of String, Object)
        ' Only the value "COMPANY" builds a company body. Any other value, including empty, builds
        ' an INDIVIDUAL with first and last names.
        If req.EntityType = "COMPANY" Then
            ' A company sends req.Name as both its legal and its trade name.
            Dim companyNameDict As New Dictionary(Of String, Object) From {
                {"legal", req.Name},
                {"trade", req.Name}
            }
            contentDict.Add("type", "COMPANY")
            contentDict.Add("name", companyNameDict)
            contentDict.Add("address", addressDict)
            contentDict.Add("fiscalization", fiscalizationDict)
        Else
            Dim personDict As New Dictionary(Of String, Object) From {
                {"first", req.FirstName},
                {"last", req.LastName}
            }
            ' An individual still uses req.Name as the legal name, with FirstName and LastName
            ' nested under person.
            Dim individualNameDict As New Dictionary(Of String, Object) From {
                {"legal", req.Name},
                {"person", personDict}
            }
            contentDict.Add("type", "INDIVIDUAL")
            contentDict.Add("name", individualNameDict)
            contentDict.Add("address", addressDict)
            contentDict.Add("fiscalization", fiscalizationDict)
        End If

        ' ----------------------------------------------------------
        ' PAYLOAD
        ' ----------------------------------------------------------
        Dim payload As New Dictionary(Of String, Object) From {{"content", contentDict}}
        Dim result = SendRequest("POST", "/entities", payload, requiresAuth:=True)
        ' On success Data is the taxpayer entity id, which CreateEntityLocation, CommissionEntity
        ' and CreateSystem take as input.
        ExtractId(result)
        Return result
    End Function

    ''' <summary>
    ''' Sends a PATCH that changes only the state, to COMMISSIONED. The reply isn't parsed, so Data
    ''' stays unset and the JSON is left in ResponseBody.
    ''' </summary>
    Public Function CommissionEntity(entityId As String) As FiskalyResult
        Dim content As New Dictionary(Of String, Object) From {{"state", "COMMISSIONED"}}
        Dim payload As New Dictionary(Of String, Object) From {{"content", content}}
        Return SendRequest("PATCH", $"/entities/{entityId}", payload, requiresAuth:=True)
    End Function

    ''' <summary>
    ''' The list and get calls return the raw JSON in ResponseBody and leave Data unset.
    ''' </summary>
    Public Function ListEntities() As FiskalyResult
        Return SendRequest("GET", "/entities", Nothing, requiresAuth:=True)
    End Function

    Public Function GetEntity(entityId As String) As FiskalyResult
        Return SendRequest("GET", $"/entities/{entityId}", Nothing, requiresAuth:=True)
    End Function

    ' ----------------------------------------------------------
    ' ENTITY LOCATION (UK-London, e.g.)
    ' ----------------------------------------------------------
    Public Function CreateEntityLocation(taxpayerEntityId As String,
                                      name As String,
                                      street As String,
                                      streetNumber As String,
                                      postalCode As String,
                                      city As String,
                                      countryCode As String) As FiskalyResult

        Dim lineDict As New Dictionary(Of String, Object) From {
        {"type", "STREET_NUMBER"},
        {"street", street},
        {"number", streetNumber}
    }
        Dim addressDict As New Dictionary(Of String, Object) From {
        {"line", lineDict},
        {"code", postalCode},
        {"city", city},
        {"country", countryCode}
    }
        ' A location links to its parent taxpayer by id under entity. It is posted to the same
        ' /entities endpoint and is told apart only by type LOCATION.
        Dim parentDict As New Dictionary(Of String, Object) From {{"id", taxpayerEntityId}}
        Dim contentDict As New Dictionary(Of String, Object) From {
        {"type", "LOCATION"},
        {"name", name},
        {"entity", parentDict},
        {"address", addressDict}
    }
        Dim payload As New Dictionary(Of String, Object) From {{"content", contentDict}}
        Dim result = SendRequest("POST", "/entities", payload, requiresAuth:=True)
        ExtractId(result)
        Return result
    End Function

    ' ====================================================================
    ' GESTIONE "systems" - fiscal device per emissione scontrini
    ' ====================================================================

    Public Function CreateSystem(entityId As String,
                                 softwareName As String,
                                 softwareVersion As String,
                                 mpn As String,
                                 producerProductName As String) As FiskalyResult
        ' A FISCAL_DEVICE system hangs off an entity id. The software name and version, plus the
        ' producer's MPN and product name, describe the device.
        Dim entityDict As New Dictionary(Of String, Object) From {{"id", entityId}}
        Dim softwareDict As New Dictionary(Of String, Object) From {
            {"name", softwareName},
            {"version", softwareVersion}
        }
        Dim detailsDict As New Dictionary(Of String, Object) From {{"name", producerProductName}}
        Dim producerDict As New Dictionary(Of String, Object) From {
            {"type", "MPN"},
            {"number", mpn},
            {"details", detailsDict}
        }
        Dim contentDict As New Dictionary(Of String, Object) From {
            {"type", "FISCAL_DEVICE"},
            {"entity", entityDict},
            {"software", softwareDict},
            {"producer", producerDict}
        }
        Dim payload As New Dictionary(Of String, Object) From {{"content", contentDict}}
        Dim result = SendRequest("POST", "/systems", payload, requiresAuth:=True)
        ' On success Data is the system id, which CreateIntention, EmitReceipt and CancelReceipt
        ' take as systemId.
        ExtractId(result)
        Return result
    End Function

    ''' <summary>
    ''' Uses the same PATCH-to-COMMISSIONED pattern as CommissionEntity, here applied to a system.
    ''' </summary>
    Public Function CommissionSystem(systemId As String) As FiskalyResult
        Dim content As New Dictionary(Of String, Object) From {{"state", "COMMISSIONED"}}
        Dim payload As New Dictionary(Of String, Object) From {{"content", content}}
        Return SendRequest("PATCH", $"/systems/{systemId}", payload, requiresAuth:=True)
    End Function

    Public Function ListSystems() As FiskalyResult
        Return SendRequest("GET", "/systems", Nothing, requiresAuth:=True)
    End Function

    Public Function GetSystem(systemId As String) As FiskalyResult
        Return SendRequest("GET", $"/systems/{systemId}", Nothing, requiresAuth:=True)
    End Function

    ' ====================================================================
    ' GESTIONE "records" - scontrini
    ' ====================================================================

    ' ----------------------------------------------------------
    ' STEP 1: INTENTION
    ' -----------------------------------------------------------
    Public Function CreateIntention(systemId As String) As FiskalyResult
        ' An intention is an INTENTION record on the system that announces a TRANSACTION. Its id
        ' is what the following transaction record must reference.
        Dim systemRef As New Dictionary(Of String, Object) From {{"id", systemId}}
        Dim operationDict As New Dictionary(Of String, Object) From {{"type", "TRANSACTION"}}
        Dim contentDict As New Dictionary(Of String, Object) From {
            {"type", "INTENTION"},
            {"system", systemRef},
            {"operation", operationDict}
        }
        Dim payload As New Dictionary(Of String, Object) From {{"content", contentDict}}
        Dim result = SendRequest("POST", "/records", payload, requiresAuth:=True)
        ' On success Data holds the intention id, which EmitReceipt and CancelReceipt read with
        ' ToString.
        ExtractId(result)
        Return result
    End Function

    ' ----------------------------------------------------------
    ' STEP 2: TRANSACTION RECEIPT
    ' ----------------------------------------------------------
    Public Function CreateReceiptTransaction(intentionId As String, req As ReceiptRequest) As FiskalyResult

        ' Totals are sent as strings from FmtDecimal rather than as JSON numbers. They are rounded
        ' to 8 places and formatted in the invariant culture, so the decimal separator is '.' on
        ' any machine locale.
        Dim totalVatDict As New Dictionary(Of String, Object) From {
            {"amount", FmtDecimal(req.TotalVatAmount, 8)},
            {"exclusive", FmtDecimal(req.TotalAmountExcludingVat, 8)},
            {"inclusive", FmtDecimal(req.TotalAmount, 8)}
        }
        Dim documentDict As New Dictionary(Of String, Object) From {
            {"number", req.DocumentNumber},
            {"total_vat", totalVatDict}
        }
        ' Comparing with Nothing tests for the default DateTime (year 1, midnight), so an unset
        ' IssuedAt leaves issued_at out.
        If req.IssuedAt <> Nothing Then
            ' The offset is written as literal text and the value is not converted, so IssuedAt is
            ' expected to be UTC already, as fs_scontrino's DateTime.UtcNow is.
            documentDict.Add("issued_at", req.IssuedAt.ToString("yyyy-MM-ddTHH:mm:ss+00:00"))
        End If
        ' The activity code is optional; an empty or Nothing value leaves it out.
        If req.ActivityCode <> "" Then
            documentDict.Add("activity_code", req.ActivityCode)
        End If

        ' Each ReceiptItem becomes one SALE entry through BuildSaleEntry, and each PaymentInfo one
        ' payment through BuildPayment, in the request's order. A Nothing Items or Payments list
        ' throws here and is not caught.
        Dim entries As New List(Of Object)
        For Each item As ReceiptItem In req.Items
            entries.Add(BuildSaleEntry(item))
        Next

        Dim payments As New List(Of Object)
        For Each p As PaymentInfo In req.Payments
            payments.Add(BuildPayment(p))
        Next

        Dim operationDataDict As New Dictionary(Of String, Object) From {
            {"type", "RECEIPT"},
            {"document", documentDict},
            {"entries", entries},
            {"payments", payments}
        }

        ' A non-empty LotteryCode is attached as an EXTERNAL customer code; otherwise no customer
        ' block is sent.
        If req.LotteryCode <> "" Then
            Dim customerDict As New Dictionary(Of String, Object) From {
                {"type", "EXTERNAL"},
                {"code", req.LotteryCode}
            }
            operationDataDict.Add("customer", customerDict)
        End If

        ' The outer TRANSACTION points at the intention by id and carries the RECEIPT as its
        ' operation.
        Dim recordDict As New Dictionary(Of String, Object) From {{"id", intentionId}}
        Dim operationDict As New Dictionary(Of String, Object) From {
            {"type", "TRANSACTION"},
            {"record", recordDict},
            {"operation", operationDataDict}
        }
        Dim payload As New Dictionary(Of String, Object) From {{"content", operationDict}}

        Dim result = SendRequest("POST", "/records", payload, requiresAuth:=True)

        ' Data becomes a dictionary with id and, when content.data.location exists, data_location.
        ' If parsing fails, a raw entry with the whole body is added to whatever was already
        ' collected. EmitReceipt later adds intention_id to this same dictionary.
        If result.Success Then
            Dim meta As New Dictionary(Of String, String)
            Try
                Dim parsed = _serializer.Deserialize(Of Dictionary(Of String, Object))(result.ResponseBody)
                Dim cnt = DirectCast(parsed("content"), Dictionary(Of String, Object))
                If cnt.ContainsKey("id") Then meta.Add("id", cnt("id").ToString())
                If cnt.ContainsKey("data") Then
                    Dim dataDict = DirectCast(cnt("data"), Dictionary(Of String, Object))
                    ' content.data can be JSON null, which DirectCast passes through as Nothing;
                    ' hence the IsNot Nothing check.
                    If dataDict IsNot Nothing AndAlso dataDict.ContainsKey("location") Then
                        meta.Add("data_location", dataDict("location").ToString())
                    End If
                End If
            Catch
                meta.Add("raw", result.ResponseBody)
            End Try
            result.Data = meta
        End If

        Return result
    End Function

    ' ----------------------------------------------------------
    ' STEP 2b: CORRECTION (storno con importi negativi)
    ' ----------------------------------------------------------
    Public Function CreateCorrectionTransaction(intentionId As String,
                                                originalReceiptId As String,
                                                req As ReceiptRequest) As FiskalyResult

        ' Built like a receipt transaction, but without activity code or lottery customer, and the
        ' reply is not parsed into Data. Amounts are sent exactly as given, so any sign change
        ' must already be in req.
        Dim totalVatDict As New Dictionary(Of String, Object) From {
            {"amount", FmtDecimal(req.TotalVatAmount, 8)},
            {"exclusive", FmtDecimal(req.TotalAmountExcludingVat, 8)},
            {"inclusive", FmtDecimal(req.TotalAmount, 8)}
        }
        Dim documentDict As New Dictionary(Of String, Object) From {
            {"number", req.DocumentNumber},
            {"total_vat", totalVatDict}
        }
        If req.IssuedAt <> Nothing Then
            documentDict.Add("issued_at", req.IssuedAt.ToString("yyyy-MM-ddTHH:mm:ss+00:00"))
        End If

        Dim entries As New List(Of Object)
        For Each item As ReceiptItem In req.Items
            entries.Add(BuildSaleEntry(item))
        Next
        Dim payments As New List(Of Object)
        For Each p As PaymentInfo In req.Payments
            payments.Add(BuildPayment(p))
        Next

        Dim dataDict As New Dictionary(Of String, Object) From {
            {"type", "RECEIPT"},
            {"document", documentDict},
            {"entries", entries},
            {"payments", payments}
        }

        ' Originale da correggere PER DOCUMENT.ID - fs_system con piu fiscal-record da 1+ documenti
        Dim originalRefDict As New Dictionary(Of String, Object) From {{"id", originalReceiptId}}

        ' CORRECTION names the original record by originalReceiptId and carries the replacement
        ' receipt under data. The outer TRANSACTION still references a fresh intention.
        Dim operationDict As New Dictionary(Of String, Object) From {
            {"type", "CORRECTION"},
            {"record", originalRefDict},
            {"data", dataDict}
        }
        Dim recordDict As New Dictionary(Of String, Object) From {{"id", intentionId}}
        Dim transactionDict As New Dictionary(Of String, Object) From {
            {"type", "TRANSACTION"},
            {"record", recordDict},
            {"operation", operationDict}
        }
        Dim payload As New Dictionary(Of String, Object) From {{"content", transactionDict}}
        ' Data stays unset, so the new record's id has to be read from ResponseBody.
        Return SendRequest("POST", "/records", payload, requiresAuth:=True)
    End Function

    ' ----------------------------------------------------------
    ' STEP 2c: CANCELLATION (annulla completamente uno scontrino)
    ' ----------------------------------------------------------
    Public Function CreateCancellationTransaction(intentionId As String,
                                                  originalReceiptId As String) As FiskalyResult

        ' A cancellation carries no amounts, only the reference to the original record. Like a
        ' correction, it is wrapped in a transaction on its own intention.
        Dim originalRefDict As New Dictionary(Of String, Object) From {{"id", originalReceiptId}}
        Dim operationDict As New Dictionary(Of String, Object) From {
            {"type", "CANCELLATION"},
            {"record", originalRefDict}
        }
        Dim recordDict As New Dictionary(Of String, Object) From {{"id", intentionId}}
        Dim transactionDict As New Dictionary(Of String, Object) From {
            {"type", "TRANSACTION"},
            {"record", recordDict},
            {"operation", operationDict}
        }
        Dim payload As New Dictionary(Of String, Object) From {{"content", transactionDict}}
        Return SendRequest("POST", "/records", payload, requiresAuth:=True)
    End Function

    ' ----------------------------------------------------------
    ' GET RECORD per ID
    ' ----------------------------------------------------------
    Public Function GetRecord(recordId As String) As FiskalyResult
        ' The record JSON is left in ResponseBody; ParseReceiptResponse can turn it into a
        ' ReceiptResponse.
        Return SendRequest("GET", $"/records/{recordId}", Nothing, requiresAuth:=True)
    End Function

    ' ----------------------------------------------------------
    ' LISTA RECORDS
    ' ----------------------------------------------------------
    Public Function ListRecords() As FiskalyResult
        Return SendRequest("GET", "/records", Nothing, requiresAuth:=True)
    End Function

    ' ----------------------------------------------------------
    ' UTILITY: Emetti scontrino completo
    ' ----------------------------------------------------------

    Public Function EmitReceipt(systemId As String, req As ReceiptRequest) As FiskalyResult
        ' STEP 1: Intention
        Dim intResult = CreateIntention(systemId)
        ' On failure the step's StatusCode and ResponseBody are kept, and ErrorMessage only gets
        ' the step name as a prefix, so a caller can tell which of the two posts failed.
        If Not intResult.Success Then
            intResult.ErrorMessage = "Errore INTENTION: " & intResult.ErrorMessage
            Return intResult
        End If
        ' Data here is the intention id string that ExtractId set.
        Dim intentionId As String = intResult.Data.ToString()

        ' STEP 2: Transaction
        Dim trxResult = CreateReceiptTransaction(intentionId, req)
        If Not trxResult.Success Then
            trxResult.ErrorMessage = "Errore TRANSACTION: " & trxResult.ErrorMessage
            Return trxResult
        End If

        ' Aggiungo l'intentionId ai metadata
        Dim meta = TryCast(trxResult.Data, Dictionary(Of String, String))
        ' TryCast yields Nothing when Data is not the metadata dictionary, and then the intention
        ' id is not recorded.
        If meta IsNot Nothing Then
            meta("intention_id") = intentionId
        End If

        Return trxResult
    End Function

    ' ----------------------------------------------------------
    ' UTILITY: Annulla scontrino (cancel totale)
    ' ----------------------------------------------------------
    Public Function CancelReceipt(systemId As String, originalReceiptId As String) As FiskalyResult
        ' Cancelling also opens a new intention on the same system before the cancellation
        ' transaction. An intention failure is returned unchanged, without a step prefix.
        Dim intResult = CreateIntention(systemId)
        If Not intResult.Success Then Return intResult
        Return CreateCancellationTransaction(intResult.Data.ToString(), originalReceiptId)
    End Function

    ' ----------------------------------------------------------
    ' UTILITY: Determina VAT code dalla percentuale (Italia)
    ' ----------------------------------------------------------
    Public Function GetVatCode(rate As Decimal) As String
        ' Only exact rates match: 22 gives STANDARD, 10, 5 and 4 the reduced codes, and 0 gives
        ' EXEMPT. Any other rate, for example 21.5, falls back to STANDARD.
        Select Case rate
            Case 22D : Return "STANDARD"
            Case 10D : Return "REDUCED_1"
            Case 5D : Return "REDUCED_2"
            Case 4D : Return "REDUCED_3"
            Case 0D : Return "EXEMPT"
            Case Else : Return "STANDARD"
        End Select
    End Function


    ' ////////////////////////////////////////////////////////////
    ' UTILITY
    ' ////////////////////////////////////////////////////////////

    Private Function BuildSaleEntry(item As ReceiptItem) As Dictionary(Of String, Object)
        ' Every quantity and amount goes through FmtDecimal. The unit price includes VAT, while
        ' value.base is the line total without VAT.
        Dim unitDict As New Dictionary(Of String, Object) From {
            {"quantity", FmtDecimal(item.Quantity, 8)},
            {"price", FmtDecimal(item.UnitPriceInclVat, 8)}
        }
        Dim valueDict As New Dictionary(Of String, Object) From {
            {"base", FmtDecimal(item.TotalAmountExclVat, 8)}
        }
        ' The vat block repeats the line's rate, VAT amount and both totals. VatCode is sent as
        ' given, so the caller must fill it, for example with GetVatCode or fs_getVatCode.
        Dim vatDict As New Dictionary(Of String, Object) From {
            {"type", "VAT_RATE"},
            {"code", item.VatCode},
            {"percentage", FmtDecimal(item.VatRate, 8)},
            {"amount", FmtDecimal(item.VatAmount, 8)},
            {"exclusive", FmtDecimal(item.TotalAmountExclVat, 8)},
            {"inclusive", FmtDecimal(item.TotalAmountInclVat, 8)}
        }
        ' ItemType is sent as the concept, and Description appears both here and as the entry's
        ' text.
        Dim detailsDict As New Dictionary(Of String, Object) From {
            {"concept", item.ItemType},
            {"description", item.Description}
        }
        Dim dataDict As New Dictionary(Of String, Object) From {
            {"type", "ITEM"},
            {"text", item.Description},
            {"unit", unitDict},
            {"value", valueDict},
            {"vat", vatDict}
        }
        Return New Dictionary(Of String, Object) From {
            {"type", "SALE"},
            {"data", dataDict},
            {"details", detailsDict}
        }
    End Function

    ''' <summary>
    ''' The payment amount is sent as an 8-place string.
    ''' </summary>
    Private Function BuildPayment(pay As PaymentInfo) As Dictionary(Of String, Object)
        Dim detailsDict As New Dictionary(Of String, Object) From {{"amount", FmtDecimal(pay.Amount, 8)}}
        Dim paymentDict As New Dictionary(Of String, Object) From {
            {"type", pay.PaymentType},
            {"details", detailsDict}
        }
        ' Only the exact type CARD adds card fields, and blanks get placeholders: an empty
        ' CardNumber becomes "****" and an empty CardKind becomes DEBIT. fs_getPaymentType maps
        ' many payment names onto CARD.
        If pay.PaymentType = "CARD" Then
            paymentDict.Add("number", If(pay.CardNumber <> "", pay.CardNumber, "****"))
            paymentDict.Add("kind", If(pay.CardKind <> "", pay.CardKind, "DEBIT"))
        End If
        Return paymentDict
    End Function


    ''' <summary>
    ''' Shared by the create calls. On success Data becomes content.id; if content has no id, Data
    ''' is left unset; if the body doesn't parse or has no content object, Data falls back to the
    ''' raw body. Success is never changed here.
    ''' </summary>
    Private Sub ExtractId(result As FiskalyResult)
        If result.Success Then
            Try
                Dim parsed = _serializer.Deserialize(Of Dictionary(Of String, Object))(result.ResponseBody)
                Dim content = DirectCast(parsed("content"), Dictionary(Of String, Object))
                If content.ContainsKey("id") Then result.Data = content("id").ToString()
            Catch
                result.Data = result.ResponseBody
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Math.Round on Decimal uses banker's rounding by default, so a tie goes to the even digit: at
    ''' 8 places, 0.123456785 stays 0.12345678 and 0.123456775 rises to 0.12345678. The G format in
    ''' the invariant culture then prints the value with a '.' separator.
    ''' </summary>
    Private Function FmtDecimal(value As Decimal, Optional decimals As Integer = 8) As String
        Return Math.Round(value, decimals).ToString("G", Globalization.CultureInfo.InvariantCulture)
    End Function

    ' *******************************************************************************************


    ' ----------------------------------------------------------
    '
    ' FUNZIONI DI SUPPORTO 
    '
    ' ----------------------------------------------------------

    Private Function fs_getVatCode(ByRef nAliquota As Decimal) As String
        ' This is the mapping fs_scontrino uses. Unlike GetVatCode, 0 gives NOT_SUBJECT and any
        ' unlisted rate gives REDUCED_1; for example 22 gives STANDARD and 7 gives REDUCED_1.
        Select Case nAliquota
            Case 22 : Return "STANDARD"
            Case 10 : Return "REDUCED_1"
            Case 5 : Return "REDUCED_2"
            Case 4 : Return "REDUCED_3"
            Case 0 : Return "NOT_SUBJECT"
            Case Else : Return "REDUCED_1"
        End Select
    End Function

    ' Nome semplificato: "Carta" -> "CARD" ...
    Function fs_getPaymentType(tipo As String) As String

        ' Matching uses the upper-cased name, so "Carta" and "carta" both give CARD. Unrecognised
        ' names and empty strings default to CASH, while a Nothing tipo throws on ToUpper.
        Select Case tipo.ToUpper
            Case "CONTANTI", "CASH"
                Return "CASH"
            Case "CARTA", "CARTA DI CREDITO", "POS", "BANCOMAT", "ELETTRONICO", "BONIFICO", "AMEX", "PAGAMENTO ELETTRONICO"
                Return "CARD"
            Case "ONLINE", "WEB", "APP"
                Return "ONLINE"
            Case "CREDITO", "OUTSTANDING", "NON_RISCOSSO", "SOSPESO"
                Return "OUTSTANDING"
            Case Else
                Return "CASH"
        End Select

    End Function

    ' ----------------------------------------------------------
    ' PARSE RECEIPT RESPONSE (NUMERO ADE)
    ' ----------------------------------------------------------

    ''' <summary>
    ''' Analizza il JSON di risposta di uno scontrino e estrae
    ''' Numero AdE (compliance.data) e URL stampante (compliance.url).
    ''' </summary>
    Public Function ParseReceiptResponse(responseBody As String) As ReceiptResponse
        ' Only the content object is required; each other field keeps its default when its key is
        ' absent. Bad JSON, a missing content, or a nested value that isn't an object sets Success
        ' False with the exception message.
        Dim result As New ReceiptResponse()
        Try
            Dim parsed = _serializer.Deserialize(Of Dictionary(Of String, Object))(responseBody)
            Dim content = DirectCast(parsed("content"), Dictionary(Of String, Object))
            If content.ContainsKey("id") Then result.RecordId = content("id").ToString()
            If content.ContainsKey("state") Then result.State = content("state").ToString()
            If content.ContainsKey("mode") Then result.Mode = content("mode").ToString()
            If content.ContainsKey("compliance") Then
                Dim compliance = DirectCast(content("compliance"), Dictionary(Of String, Object))
                If compliance.ContainsKey("data") Then result.NumeroAdE = compliance("data").ToString()
                If compliance.ContainsKey("url") Then result.UrlStampa = compliance("url").ToString()
            End If
            ' signed_at and signature under journal are each optional and are copied as strings.
            If content.ContainsKey("journal") Then
                Dim journal = DirectCast(content("journal"), Dictionary(Of String, Object))
                If journal.ContainsKey("signed_at") Then result.SignedAt = journal("signed_at").ToString()
                If journal.ContainsKey("signature") Then result.Signature = journal("signature").ToString()
            End If
            result.Success = True
        Catch ex As Exception
            result.Success = False
            result.ErrorMessage = "Errore parsing risposta: " & ex.Message
        End Try
        Return result
    End Function

    ' --------------------------------------------------------------
    ' INTEGRAZIONE CON APPLICATIVO ESTERNO
    ' --------------------------------------------------------------

    Public Function fs_scontrino(ByRef nDocumento As Integer, ByRef sPagamento As String, ByRef oTableItem As DataTable, ByRef sClientSystemId As String) As ReceiptResponse

        ' Returned parsed when emission succeeds; replaced by Nothing when emission fails.
        Dim res As New ReceiptResponse()
        ' sa targets the same endpoint as this instance, with this instance's key and secret. The token it
        ' obtains is stored on sa, so this instance's _bearerToken is left as it was.
        Dim sa As New FiskalySignIT(_apiKey, _apiSecret, _baseUrl = BASE_URL_SANDBOX)
        ' Se non ho gia imposto il token, lo creo qui
        Dim tokenResult = sa.CreateToken()

        ' A token failure is only reported in a message box, and no receipt is attempted.
        If Not tokenResult.Success Then
            MsgBox("Errore Token: " & tokenResult.ErrorMessage, MsgBoxStyle.Critical)

        Else

            ' Three running totals over the accepted rows: with VAT, without VAT, and VAT alone.
            ' They become the receipt totals, and the first one is also the amount of the single
            ' payment.
            Dim nTotaleScontrino As Decimal = 0
            Dim nTotaleBaseImpVence As Decimal = 0

            Dim nTotaleVenceScontrino As Decimal = 0

            ' Numero di questo scontrino e data di emissione
            Dim rec As New ReceiptRequest()
            rec.DocumentNumber = CStr(nDocumento)
            ' UTC, which matches the literal +00:00 that CreateReceiptTransaction appends to
            ' issued_at.
            rec.IssuedAt = DateTime.UtcNow

            ' Ciclo degli articoli
            ' Aggiungo gli articoli dal datatable
            Dim oIta As DataRow

            ' Reads the columns Prezzo, Articolo, Quantita and id_art. A missing column or a
            ' DBNull in them throws, and nothing here catches it.
            For Each oIta In oTableItem.Rows

                ' Rows priced at zero or below are skipped completely, so they add nothing to the
                ' entries or the totals.
                If CDec(oIta("Prezzo")) > 0 Then

                    Dim nAliquota As Decimal = -1

                    Dim item As New ReceiptItem()
                    item.Description = CStr(oIta("Articolo"))
                    item.ItemType = "GOOD"
                    item.Quantity = CDec(oIta("Quantita"))
                    item.UnitPriceInclVat = CDec(oIta("Prezzo"))
                    ' The line total with VAT is quantity times unit price; for example 3 × 2.50 =
                    ' 7.50.
                    item.TotalAmountInclVat = CDec(oIta("Quantita") * oIta("Prezzo"))

                    ' A positive id_art takes the rate from getArticoloIva for that article id.
                    If oIta("id_art") > 0 Then
                        nAliquota = getArticoloIva(CLng(oIta("id_art")))
                    Else
                        ' Utilizzato l'articolo generico, l'aliquota è specificata sulla riga: the
                        ' item's own rate (10%), not the rate of the row before it.
                        nAliquota = item.VatRate

                    End If

                    ' The rate sets both the code, through fs_getVatCode, and the VAT split,
                    ' through ScorporaIva at 8 places. VatAmount is the remainder, so the amount
                    ' without VAT plus the VAT always equals the line total exactly.
                    item.VatRate = nAliquota
                    item.VatCode = fs_getVatCode(item.VatRate)
                    item.TotalAmountExclVat = ScorporaIva(item.TotalAmountInclVat, item.VatRate, 8)
                    item.VatAmount = item.TotalAmountInclVat - item.TotalAmountExclVat

                    rec.Items.Add(item)

                    nTotaleScontrino += item.TotalAmountInclVat
                    nTotaleBaseImpVence += item.TotalAmountExclVat
                    nTotaleVenceScontrino += item.VatAmount

                End If

            Next

            ' The receipt totals are the sums of the per-line values, so they agree with the
            ' entries as sent.
            rec.TotalAmount = nTotaleScontrino
            rec.TotalAmountExcludingVat = nTotaleBaseImpVence
            rec.TotalVatAmount = nTotaleVenceScontrino

            ' Pagamento (deve essere pari al totale)
            Dim pay As New PaymentInfo()
            ' One payment of the full receipt total, typed from the caller's payment name.
            pay.PaymentType = fs_getPaymentType(sPagamento)
            pay.Amount = nTotaleScontrino
            rec.Payments.Add(pay)

            ' Emetti lo scontrino
            Dim result = sa.EmitReceipt(sClientSystemId, rec)

            If result.Success Then

                ' Mostra i dati della fiscalizzazione
                Dim meta = TryCast(result.Data, Dictionary(Of String, String))
                If meta IsNot Nothing Then
                    ' These ids go to the console only and are not copied into res.
                    If meta.ContainsKey("id") Then Console.WriteLine("  Record ID:     " & meta("id"))
                    If meta.ContainsKey("intention_id") Then Console.WriteLine("  Intention ID:  " & meta("intention_id"))
                End If

                ' NUMERO AdE - Estrai dalla risposta
                res = ParseReceiptResponse(result.ResponseBody)
                ' SystemId is not read from the reply body, so it is filled from the argument.
                res.SystemId = sClientSystemId

            Else

                ' The error is shown in a message box, not returned; the caller only gets Nothing.
                MsgBox(result.ErrorMessage, MsgBoxStyle.Critical)

                ' Errore
                res = Nothing

            End If

            Return res


        End If

    End Function


    ' --------------------------------------------------------------


    Private Function SendRequest(method As String, endpoint As String,
                                  payload As Dictionary(Of String, Object),
                                  requiresAuth As Boolean,
                                  Optional extra As Dictionary(Of String, String) = Nothing) As FiskalyResult
        Dim result As New FiskalyResult()
        ' endpoint is appended to the base URL as given, so it must start with '/'.
        Dim url As String = $"{_baseUrl}{endpoint}"

        Try
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
            request.Method = method
            request.ContentType = "application/json"
            request.Accept = "application/json"
            ' The timeout is in milliseconds (30 seconds). A timeout arrives as a WebException
            ' with no Response and produces the "WebException:" message.
            request.Timeout = 30000
            request.Headers.Add("X-Api-Version", API_VERSION)
            ' A new GUID is made on each call, so every request, including a repeat of an earlier
            ' one, carries a different idempotency key.
            request.Headers.Add("X-Idempotency-Key", Guid.NewGuid().ToString())

            ' Autenticazione Bearer
            If requiresAuth Then
                ' This is checked before anything is sent, so a missing token never causes a
                ' network call.
                If String.IsNullOrEmpty(_bearerToken) Then
                    result.Success = False
                    result.ErrorMessage = "Bearer token mancante. Chiamare CreateToken() prima."
                    Return result
                End If
                request.Headers.Add("Authorization", $"Bearer {_bearerToken}")
            End If

            ' Header extra
            If extra IsNot Nothing Then
                For Each kvp In extra
                    ' Header names the framework restricts make Headers.Add throw, and the outer
                    ' handler turns that into an "Eccezione:" failure.
                    request.Headers.Add(kvp.Key, kvp.Value)
                Next
            End If

            ' A body is written only when there is a payload and the method isn't GET; in every
            ' other case Content-Length is set to 0.
            If payload IsNot Nothing AndAlso method <> "GET" Then
                Dim jsonString As String = _serializer.Serialize(payload)
                Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(jsonString)
                ' ContentLength must be set before GetRequestStream, and it counts UTF-8 bytes,
                ' not characters, so text that isn't ASCII is measured correctly.
                request.ContentLength = data.Length
                Using stream As Stream = request.GetRequestStream()
                    stream.Write(data, 0, data.Length)
                End Using
            Else
                request.ContentLength = 0
            End If

            Try
                ' GetResponse throws WebException on HTTP error statuses, so this path only
                ' handles successful replies.
                Using response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                    result.StatusCode = CInt(response.StatusCode)
                    Using reader As New StreamReader(response.GetResponseStream(), System.Text.Encoding.UTF8)
                        result.ResponseBody = reader.ReadToEnd()
                    End Using
                    result.Success = True
                End Using
            Catch ex As WebException
                ' An HTTP error still carries a response: its status and body are kept, and the
                ' message combines both, as in "HTTP 401: " followed by the body. Without a
                ' response (name resolution, timeout, TLS) only the exception text is kept.
                If ex.Response IsNot Nothing Then
                    Dim errorResponse As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                    result.StatusCode = CInt(errorResponse.StatusCode)
                    Using reader As New StreamReader(errorResponse.GetResponseStream(), System.Text.Encoding.UTF8)
                        result.ResponseBody = reader.ReadToEnd()
                    End Using
                    result.ErrorMessage = $"HTTP {result.StatusCode}: {result.ResponseBody}"
                Else
                    result.ErrorMessage = $"WebException: {ex.Message}"
                End If
                result.Success = False
            End Try

        Catch ex As Exception
            ' Any other exception, such as an invalid URL, a rejected header or a serialization
            ' error, becomes a failed result instead of propagating.
            result.Success = False
            result.ErrorMessage = $"Eccezione: {ex.Message}"
        End Try

        Return result
    End Function

End Class
