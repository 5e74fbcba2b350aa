-- Activates (@Revoke "0") or deactivates ("1") a machine for a centre; deactivating needs a known machine.
SELECT CASE
  WHEN @Revoke = '1' AND NOT EXISTS (SELECT 1 FROM machine_activations WHERE machineid = @machineid)
    THEN 'Error: Machine ID ' || @machineid || ' is not registered.'
  WHEN @Revoke = '1' THEN 'Machine ID ' || @machineid || ' deactivated for centre ' || @centre || '.'
  ELSE 'Machine ID ' || @machineid || ' activated for centre ' || @centre || ', assigned to ' || @MachineAssignedTo || '.' END AS result;
INSERT OR REPLACE INTO machine_activations
SELECT @machineid, @centre, @MachineAssignedTo, @requestedby, @Revoke, @ActivatedBy, GETDATE()
WHERE @Revoke = '0' OR EXISTS (SELECT 1 FROM machine_activations WHERE machineid = @machineid);
