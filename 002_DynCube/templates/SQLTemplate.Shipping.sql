-- Shipping: the freight per shipper and employee, one column per year, and the order count.
ALTER TABLE <!TABLE_NAME/> ADD ShipVia int, ADD EmployeeID int, ADD Orders int<!FOREACH_INTERVAL/>, ADD [<!INTERVAL_NAME/>] decimal(18,2)<!NEXT/>
GO
INSERT INTO <!TABLE_NAME/> (SummaryID, ShipVia, EmployeeID, Orders<!FOREACH_INTERVAL/>, [<!INTERVAL_NAME/>]<!NEXT/>)
SELECT <!SUMMARY_ID/>, ShipVia, EmployeeID, COUNT(*)<!FOREACH_INTERVAL/>, SUM(CASE WHEN YEAR(OrderDate) = <!INTERVAL_ID/> THEN Freight ELSE 0 END)<!NEXT/>
FROM Orders GROUP BY ShipVia, EmployeeID
<!CUBE(dimension|Shipper|ShipVia|FactFreight|Shippers||Fact Freight)/>
<!CUBE(dimension|Handled By|EmployeeID|FactFreight|Employees||Fact Freight)/>
<!FOREACH_INTERVAL/><!CUBE(measure|<!INTERVAL_NAME/>|FactFreight|Fact Freight|#,#.00|sum)/>
<!NEXT/><!CUBE(measure|Orders|FactFreight|Fact Freight|#,#|count)/>
<!CUBE(calcmember|Freight Growth|[Measures].[Freight1998] - [Measures].[Freight1997]|#,#.00)/>
GO
