' Stand-in for the Tyro.Integ terminal library: one terminal inside the process, no device.
' It keeps a journal for cancels and reports. Amounts in cents, date-times yyyyMMddHHmmss.
Imports System.Globalization
Imports System.Xml
Imports Tyro.Integ.Domain

Namespace Tyro.Integ

    Friend Module Terminal

        ' The merchant account the fund pays the rebates into.
        Friend Const MerchantBsb As String = "082001"
        Friend Const MerchantAccount As String = "12345678"

        Private Const Unpaired As String = "The terminal is not paired (no MID or TID)."
        Private ReadOnly Gate As New Object
        Friend ReadOnly Listeners As New List(Of TerminalAdapterHeadless)
        Friend ReadOnly Journal As New List(Of Transaction)
        Private _lastId As Integer = 100000
        Private _asked As Question
        Private _answer As String

        ' Only the first answer to the open question counts.
        Friend Sub Answer(text As String)
            If _asked IsNot Nothing AndAlso _answer Is Nothing Then _answer = text
        End Sub

        ' The fund's answer (APPROVED, CLAIM_DECLINED or VOIDED) with a line per claim item.
        Friend Sub Lodge(t As Transaction, items As List(Of XmlNode), outcome As String)
            Dim declined = outcome = "CLAIM_DECLINED"
            ' Each rebate here is a set percentage of the claim amount, read from an environment
            ' variable and 50 when unset; with the real HealthPoint service the health fund
            ' decides each rebate.
            Dim percent = Number("TYRO_STUB_REBATE_PERCENT", 50)
            Dim loyalty = If(declined, 0L, CLng(Number("TYRO_STUB_LOYALTY_CENTS", 0)))
            Dim reply = <healthpoint-claim-items/>
            For Each n In items
                Dim rebate = If(declined, 0L, CLng(Math.Round(Cents(n) * percent / 100, MidpointRounding.AwayFromZero)))
                t.RebateCents += rebate
                reply.Add(Line(n, Field(n, "service-code").PadLeft(5, "0"c), Cents(n), Field(n, "description"), rebate, If(declined, "0005", "0000")))
            Next
            If loyalty > 0 Then
                t.RebateCents += loyalty
                reply.Add(Line(items(0), "00992", 0, "PHF LOYALTY", loyalty, "0000"))
            End If
            t.ClaimItems = reply.ToString()
            t.MemberNumber = t.ProviderID & Field(items(0), "patient-id")
            t.Result = If(declined OrElse outcome = "VOIDED", outcome, "APPROVED")
            t.PhfCode = If(declined, "05", "00")
            t.PhfDescription = If(declined, "Declined: not covered for these services", "Approved")
            If outcome = "VOIDED" Then t.VoidCode = "00"
            t.RefTag = Journal.FindAll(Function(j) j.Tid = t.Tid AndAlso j.TransactionDateTime.StartsWith(t.TransactionDateTime.Substring(0, 8))).Count + 1
            Journal.Add(t)
        End Sub

        Private Function Line(n As XmlNode, code As String, cents As Long, text As String, rebate As Long, response As String) As XElement
            Return <claim-item>
                       <service-code><%= code %></>
                       <claim-amount><%= cents %></>
                       <service-reference><%= Field(n, "service-reference") %></>
                       <patient-id><%= Field(n, "patient-id") %></>
                       <service-date><%= Field(n, "service-date") %></>
                       <description><%= text %></>
                       <rebate-amount><%= rebate %></>
                       <response-code><%= response %></>
                   </claim-item>
        End Function

        ' The claims report lists every claim of the TID and day; the payments report, the rebates paid.
        Friend Function Report(mid As String, tid As String, day As String, payments As Boolean) As IReport
            If NotPaired(mid, tid) Then Return New Outcome(Unpaired)
            If Not Date.TryParseExact(day, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, Nothing) Then Return New Outcome("The report date must be yyyyMMdd: " & day)
            Dim list As List(Of Transaction)
            SyncLock Gate
                list = Journal.FindAll(Function(j) j.Tid = tid AndAlso j.TransactionDateTime.StartsWith(day) AndAlso (Paid(j) OrElse Not payments))
            End SyncLock
            Dim claimed = list.Sum(Function(j) j.ClaimCents), benefits = list.Sum(AddressOf Benefit)
            If payments Then
                Return New Outcome(Nothing, Nothing, (
                    <payments-reconciliation-response>
                        <payments-reconciliation>
                            <healthpoint-terminal-id><%= tid %></>
                            <payment-date><%= day %></>
                        </payments-reconciliation>
                        <%= From j In list Select <payment><%= Head(j) %>
                            <total-claim-amount><%= j.ClaimCents %></>
                            <private-health-fund-total-benefit-amount><%= j.RebateCents %></>
                            <private-health-fund-response-code><%= j.PhfCode %></>
                            <payment-amount><%= j.RebateCents %></>
                            <text><%= j.TransactionID & ": Paid" %></>
                            <bsb><%= MerchantBsb %></>
                            <account-number><%= MerchantAccount %></>
                            <payment-reference><%= "HP" & j.TransactionID %></>
                        </payment> %>
                        <check>
                            <total-number-payments><%= list.Count %></>
                            <sum-payment-amount><%= benefits %></>
                            <sum-claim-amount><%= claimed %></>
                        </check>
                    </payments-reconciliation-response>).ToString())
            End If
            Return New Outcome(Nothing, Nothing, (
                <claims-reconciliation-response>
                    <claims-reconciliation>
                        <healthpoint-terminal-id><%= tid %></>
                        <claim-date><%= day %></>
                    </claims-reconciliation>
                    <%= From j In list Select <claim><%= Head(j) %>
                        <status><%= If(j.Cancelled, "CANCELLED", j.Result) %></>
                        <total-claim-amount><%= j.ClaimCents %></>
                        <private-health-fund-total-benefit-amount><%= Benefit(j) %></>
                        <private-health-fund-response-code><%= j.PhfCode %></>
                        <text><%= j.TransactionID & ": " & If(j.Cancelled, "Cancelled", If(j.Result = "VOIDED", "Voided", j.PhfDescription)) %></>
                    </claim> %>
                    <check>
                        <total-number-claims><%= list.Count %></>
                        <sum-benefit-amount><%= benefits %></>
                        <sum-claim-amount><%= claimed %></>
                    </check>
                </claims-reconciliation-response>).ToString())
        End Function

        ' The elements a claim and a payment share, up to the ref-tag.
        Private Function Head(j As Transaction) As XElement()
            Return {<terminal-date-time><%= j.TransactionDateTime %></>,
                <settlement-date-time><%= j.SettlementDateTime %></>,
                <response-date-time><%= j.TransactionDateTime %></>,
                <transaction-date-time><%= j.TransactionDateTime %></>,
                <provider-id><%= j.ProviderID %></>,
                <private-health-fund-id/>,
                <ref-tag><%= j.RefTag %></>}
        End Function

        ' One transaction at a time: the work decides it, then every headless adapter hears its end.
        Friend Function Run(mid As String, tid As String, providerId As String, serviceType As String, work As Action(Of Transaction)) As ITransactionResult
            If NotPaired(mid, tid) Then Return New Outcome(Unpaired)
            SyncLock Gate
                _lastId += 1
                Dim now = Date.Now.ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture)
                Dim t As New Transaction With {.Tid = tid, .ProviderID = providerId, .ServiceType = serviceType,
                    .TransactionID = _lastId.ToString(), .TransactionDateTime = now, .SettlementDateTime = now}
                work(t)
                For Each adapter In Listeners.ToArray()
                    adapter.Complete(t)
                Next
                Return New Outcome(Nothing, t)
            End SyncLock
        End Function

        ' Asks through every headless adapter. Unanswered, the transaction goes on.
        Friend Function Confirm(t As Transaction) As Boolean
            _asked = New Question({"YES", "NO"})
            _answer = Nothing
            t.Question = _asked
            For Each adapter In Listeners.ToArray()
                adapter.Ask(t.Question)
            Next
            _asked = Nothing
            Return _answer Is Nothing OrElse _answer = "YES"
        End Function

        ' The claim items, or Nothing when there are none or they cannot be read.
        Friend Function Read(xml As String) As List(Of XmlNode)
            Try
                Dim doc As New XmlDocument()
                doc.LoadXml(xml)
                Dim items = doc.SelectNodes("healthpoint-claim-items/claim-item").Cast(Of XmlNode)().ToList()
                If items.Count = 0 OrElse items.Exists(Function(n) Not Long.TryParse(Field(n, "claim-amount"), Nothing)) Then Return Nothing
                Return items
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Friend Sub Fail(t As Transaction, code As String, description As String)
            t.Result = "ERROR"
            t.ErrorCode = code
            t.ErrorDescription = description
        End Sub

        Friend Function Paid(j As Transaction) As Boolean
            Return j.Result = "APPROVED" AndAlso Not j.Cancelled
        End Function

        Private Function Benefit(j As Transaction) As Long
            Return If(Paid(j), j.RebateCents, 0L)
        End Function

        Private Function NotPaired(mid As String, tid As String) As Boolean
            Return String.IsNullOrWhiteSpace(mid) OrElse String.IsNullOrWhiteSpace(tid)
        End Function

        Private Function Field(n As XmlNode, name As String) As String
            Return If(n(name) Is Nothing, "", n(name).InnerText)
        End Function

        Friend Function Cents(n As XmlNode) As Long
            Return Long.Parse(Field(n, "claim-amount"))
        End Function

        Friend Function Setting(name As String) As String
            Return If(Environment.GetEnvironmentVariable(name), "").Trim()
        End Function

        Private Function Number(name As String, fallback As Decimal) As Decimal
            Dim value As Decimal
            If Decimal.TryParse(Setting(name), NumberStyles.Number, CultureInfo.InvariantCulture, value) Then Return value
            Return fallback
        End Function

    End Module

End Namespace
